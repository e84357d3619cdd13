' Links one discount tier to one major category. It holds that category's discount flags for each
' level, keyed by discount number, and its minor categories, keyed by minor category number. Both
' collections load on first access: the discounts by tier ID and major category ID, and the minor
' categories from every minor category under the major category. Its own Save and Load touch no
' row of their own and only pass through to the collections. Delete queries are built from each
' minor category's deletes, each with its own parameter suffix, followed by this object's base
' delete.
Option Strict On
Imports TorreTo.Data
Imports System.Text
Imports System.Data.SqlClient

''' <summary>
''' Represents a major category and contains a collcetion of discounts specific to the major category.
''' </summary>
''' <remarks></remarks>
Public Class DiscountTierMajorCategory
    Inherits DataObject

#Region " Member Variables "

    ''' <summary>
    ''' Tier this entry belongs to; LoadDiscounts needs it and passes it to each minor category
    ''' wrapper.
    ''' </summary>
    Private m_DiscountTierID As Guid = Guid.Empty
    ''' <summary>
    ''' Master major category ID, used to load both the discounts and the minor categories.
    ''' </summary>
    Private m_MajorCategoryID As Guid = Guid.Empty
    ''' <summary>
    ''' Category number, the key this object has in DiscountTier.MajorCategories.
    ''' </summary>
    Private m_CategoryNumber As Integer = 0
    ''' <summary>
    ''' Nothing until first read or LoadDiscounts, so Nothing means not yet loaded.
    ''' </summary>
    Private m_Discounts As DataObjectDictionary(Of Integer, MajorCategoryDiscount) = Nothing
    ''' <summary>
    ''' Nothing until first read or LoadMinorCategories; likewise means not yet loaded.
    ''' </summary>
    Private m_MinorCategories As DataObjectDictionary(Of Integer, DiscountTierMinorCategory) = Nothing

    ''' <summary>
    ''' Shared by every instance and built once on first read of BaseQueryBuilder.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region ' Member Variables

#Region " Public Properties "

    ''' <summary>
    ''' Gets or sets the ID of the corresponding Discount Tier.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("ID of the Discount Tier that this setting applies to"), _
        System.ComponentModel.Category("Default"), _
        DataObjectListParentId()> _
    Public Property DiscountTierID() As Guid
        Get
            Return Me.m_DiscountTierID
        End Get
        Set(ByVal Value As Guid)
            Me.m_DiscountTierID = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the ID of the corresponding major category.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Default"), _
     System.ComponentModel.Description("ID of the major category that is discount applies to"), _
     System.ComponentModel.Browsable(True)> _
    Public Property MajorCategoryID() As Guid
        Get
            Return Me.m_MajorCategoryID
        End Get
        Set(ByVal Value As Guid)
            Me.m_MajorCategoryID = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("Category Number"), _
        System.ComponentModel.Category("Default")> _
    Public Property CategoryNumber() As Integer
        Get
            Return m_CategoryNumber
        End Get
        Set(ByVal Value As Integer)
            m_CategoryNumber = Value
        End Set
    End Property

#End Region ' Public Properties

#Region " Object Collections "

    Public ReadOnly Property Discounts() As DataObjectDictionary(Of Integer, MajorCategoryDiscount)
        Get
            ' Loads on first read; if either ID is empty the dictionary stays empty and no query
            ' runs.
            If (Me.m_Discounts Is Nothing) Then
                Me.LoadDiscounts()
            End If
            Return Me.m_Discounts
        End Get
    End Property

    ''' <summary>
    ''' Maps the Minor Category Number to an DiscountTierMinorCategory object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MinorCategories() As DataObjectDictionary(Of Integer, DiscountTierMinorCategory)
        Get
            ' Loads on first read, using only MajorCategoryID.
            If (m_MinorCategories Is Nothing) Then
                LoadMinorCategories()
            End If
            Return m_MinorCategories
        End Get
    End Property

#End Region ' Object Collections

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a copy of the specified DiscountTierMajorCategory
    ''' </summary>
    ''' <param name="SourceCategory"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceCategory As DiscountTierMajorCategory)
        MyBase.New()
        ' Full copy, so discounts and minor categories are duplicated as new objects.
        Me.Copy(SourceCategory, True)
    End Sub

    ''' <summary>
    ''' Creates new record entries for the specified discounttier and major category information
    ''' </summary>
    ''' <param name="MyDiscountTierID"></param>
    ''' <param name="SourceMajorCategory"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal MyDiscountTierID As Guid, _
                   ByVal SourceMajorCategory As MajorCategory)
        MyBase.New()
        ' DiscountTierID comes from the caller, while the number and ID come from the master
        ' category; no collection is loaded here.
        Me.DiscountTierID = MyDiscountTierID
        With SourceMajorCategory
            Me.CategoryNumber = .Number
            Me.MajorCategoryID = .ID
        End With
    End Sub

#End Region ' Constructors

#Region " Copy Methods "

    ''' <summary>
    ''' This overload assigns only MajorCategoryID and CategoryNumber; DiscountTierID is not set by
    ''' this method.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceCategory As DiscountTierMajorCategory, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceCategory, CopyAll)
        If (Not SourceCategory Is Nothing) Then
            With SourceCategory
                Me.m_MajorCategoryID = .m_MajorCategoryID
                Me.CategoryNumber = .CategoryNumber
            End With
            If (CopyAll = True) Then
                Me.CopyAssociatedObjects(SourceCategory)
            End If
        End If
    End Sub

    Public Overloads Sub CopyAssociatedObjects(ByVal SourceCategory As DiscountTierMajorCategory)
        If (Not SourceCategory Is Nothing) Then
            ' CopyMajorCategories copies the Discounts dictionary, and CopyMinorCategories copies
            ' the minor categories.
            Me.CopyMajorCategories(SourceCategory)
            Me.CopyMinorCategories(SourceCategory)
        End If
    End Sub

    Public Sub CopyMajorCategories(ByVal SourceCategory As DiscountTierMajorCategory)
        If (Not SourceCategory Is Nothing) Then
            ' Reading Discounts may first load from the database, and the result is then cleared.
            Me.Discounts.Clear(True)
            For Each MajorCategoryNumber As Integer In SourceCategory.Discounts.Keys
                ' Each discount is re-keyed by its own Number, the same key LoadDiscounts uses.
                Me.Discounts.Add(SourceCategory.Discounts(MajorCategoryNumber).Number, New MajorCategoryDiscount(SourceCategory.Discounts(MajorCategoryNumber)))
            Next
        End If
    End Sub

    Public Sub CopyMinorCategories(ByVal SourceCategory As DiscountTierMajorCategory)
        If (Not SourceCategory Is Nothing) Then
            ' As with the discounts, this may load and then clear before copying; entries are
            ' re-keyed by CategoryNumber.
            Me.MinorCategories.Clear(True)
            For Each MinorCategoryNumber As Integer In SourceCategory.MinorCategories.Keys
                Me.MinorCategories.Add(SourceCategory.MinorCategories(MinorCategoryNumber).CategoryNumber, New DiscountTierMinorCategory(SourceCategory.MinorCategories(MinorCategoryNumber)))
            Next
        End If
    End Sub

#End Region ' Copy Methods

#Region " QueryBuilder property "

    '''<summary>Returns a QueryBuilder initialized for multi-column select</summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If (m_QueryBuilder Is Nothing) Then
                ' Built from the base builder once, then reused by all instances.
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim ReturnValue As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)
        Dim NewJoin As StringBuilder
        With ReturnValue
            .Table = "MELVAVEL.DiscountTiers.MajorCategory.Discounts"
            .TableAlias = "d"
            ' DISTINCT keeps join duplicates from producing repeated rows.
            .Distinct = True
            ' The tier and major category IDs are flagged for use in WHERE clauses.
            .Schema.Rows.Add("DiscountTierId", "DiscountTierID", ColumnFlags.AutoIncrement Or ColumnFlags.Where Or ColumnFlags.SelectWhere)
            .Schema.Rows.Add("MajorCategoryId", "MajorCategoryID", ColumnFlags.AutoIncrement Or ColumnFlags.Where Or ColumnFlags.SelectWhere)
            ' CategoryNumber is read from the joined MELVAVEL.MajorCategories row. The plain
            ' CategoryNumber column below carries other flags and is not selected.
            .Schema.Rows.Add("mj.MajorCategoryNumber AS 'CategoryNumber'", "CategoryNumber", ColumnFlags.Select)
            .Schema.Rows.Add("CategoryNumber", "CategoryNumber", ColumnFlags.AutoIncrement)

            ' Starts from any join already present and appends the join to the major categories
            ' table.
            NewJoin = New StringBuilder(.SelectJoin)
            With NewJoin
                .Append(" INNER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryId = ")
                ' Ties the joined major category row to this table's MajorCategoryId column.
                .Append(ReturnValue.GetAliasedColumn("MajorCategoryId"))
            End With
            .SelectJoin = NewJoin.ToString()

        End With
        Return ReturnValue
    End Function

#End Region ' QueryBuilder property

#Region " Load Queries "

    ''' <summary>
    ''' Writes no row of its own and always returns True; with SaveAll False it does nothing.
    ''' </summary>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        If (SaveAll = True) Then
            Me.SaveAssociatedObjects()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reads no row of its own and always returns True; with LoadAll False it does nothing.
    ''' </summary>
    Public Overrides Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
        If (LoadAll = True) Then
            Me.LoadAssociatedObjects()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Unlike the lazy properties, this always re-queries both collections after the base loads.
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        Me.LoadDiscounts()
        Me.LoadMinorCategories()
    End Sub

    Public Sub LoadDiscounts()
        If (m_Discounts Is Nothing) Then
            m_Discounts = New DataObjectDictionary(Of Integer, MajorCategoryDiscount)
        Else
            m_Discounts.Clear(True)
        End If

        ' Both IDs are required; an object built by the parameterless constructor loads nothing.
        If (Me.DiscountTierID <> Guid.Empty AndAlso Me.MajorCategoryID <> Guid.Empty) Then
            Dim Command As String = String.Empty
            Dim SearchQueryParameters As List(Of SqlParameter) = New List(Of SqlParameter)
            Dim Discount As New MajorCategoryDiscount()
            Dim NewQueryBuilder As QueryBuilder = Discount.QueryBuilder

            With NewQueryBuilder
                ' Restricts rows to this tier and this major category, passed as separate
                ' parameters.
                .AppendWhere(.GetQualifiedColumn("DiscountTierId") & " = @DiscountTierID")
                .AppendWhere(.GetQualifiedColumn("MajorCategoryId") & " = @MajorCategoryID")
                SearchQueryParameters.Add(New SqlParameter("@DiscountTierID", Me.DiscountTierID))
                SearchQueryParameters.Add(New SqlParameter("@MajorCategoryID", Me.MajorCategoryID))
            End With

            Command = NewQueryBuilder.GetSelectQuery()

            Using Result As DataTable = Connection.ExecuteDataTable(Command, SearchQueryParameters.ToArray)
                For Each DiscountDataRow As DataRow In Result.Rows
                    Dim DiscountItem As New MajorCategoryDiscount()
                    DiscountItem.Fill(DiscountDataRow)
                    ' Keyed by discount number, which is what GetItemDiscounts matches against
                    ' level numbers.
                    m_Discounts.Add(DiscountItem.Number, DiscountItem)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads every minor category under the major category. The query does not depend on the tier,
    ''' which is only passed on to each wrapper.
    ''' </summary>
    Public Sub LoadMinorCategories(Optional ByVal LoadAssociatedObjects As Boolean = False)
        If (m_MinorCategories Is Nothing) Then
            m_MinorCategories = New DataObjectDictionary(Of Integer, DiscountTierMinorCategory)
        Else
            m_MinorCategories.Clear(True)
        End If

        ' An empty MajorCategoryID leaves the dictionary empty.
        If (Me.MajorCategoryID <> Guid.Empty) Then
            Dim Command As String = String.Empty
            Dim MinorCategory As New MinorCategory()
            Dim NewQueryBuilder As QueryBuilder = MinorCategory.QueryBuilder
            Dim DiscountTierMajorCategoryParameters As SqlParameter = Nothing

            With NewQueryBuilder
                .AppendWhere(.GetQualifiedColumn("MajorCategoryID") & " = @MajorCategoryID")
                .AppendOrderBy("MinorCategoryNumber")
                DiscountTierMajorCategoryParameters = New SqlParameter("@MajorCategoryID", Me.MajorCategoryID)
            End With


            Command = NewQueryBuilder.GetSelectQuery()

            Using Result As DataTable = Me.Connection.ExecuteDataTable(Command, DiscountTierMajorCategoryParameters)
                For Each DocumentDataRow As DataRow In Result.Rows
                    Dim MinorCategoryItem As New MinorCategory()
                    Dim NewMinorCategory As DiscountTierMinorCategory = Nothing
                    MinorCategoryItem.Fill(DocumentDataRow)
                    ' Each wrapper carries this tier's ID so it can load its own tier-specific
                    ' discounts.
                    NewMinorCategory = New DiscountTierMinorCategory(Me.DiscountTierID, MinorCategoryItem)
                    ' Keyed by minor category number, the key GetItemDiscounts looks up.
                    m_MinorCategories.Add(NewMinorCategory.CategoryNumber, NewMinorCategory)
                Next
            End Using
        End If
    End Sub

#End Region ' Load Queries

#Region " Save Queries "

    Public Overrides Sub SaveAssociatedObjects()
        ' Saves the base objects first, then the discounts, then the minor categories.
        MyBase.SaveAssociatedObjects()
        Me.SaveDiscounts()
        Me.SaveMinorCategories()
    End Sub

    Public Sub SaveDiscounts()
        If (m_Discounts Is Nothing = False) Then
            ' Passes True as the second argument, unlike SaveMinorCategories, which passes False.
            m_Discounts.Save(Me.DiscountTierID, True)
        End If
    End Sub

    Public Sub SaveMinorCategories()
        If (m_MinorCategories Is Nothing = False) Then
            ' Only loaded minor categories are written.
            m_MinorCategories.Save(m_DiscountTierID, False)
        End If
    End Sub

#End Region ' Save Queries

#Region " Delete Query "

    ''' <summary>
    ''' Reading MinorCategories can load them from the database just to build these deletes. Each
    ''' minor category gets the suffix "MC" plus its position plus ParameterSuffix, so with an empty
    ''' suffix two minor categories receive "MC0" and "MC1" and their parameters do not collide.
    ''' </summary>
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        Dim ReturnValue As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        ' Delete the associated objects first
        Dim DiscountTierMajorCategoryInfo As New QueryInfo()

        ' Delete the associated minor categories
        Dim MinorCategoryCounter As Integer = 0
        For Each MinorCategoryNumber As Integer In Me.MinorCategories.Keys
            DiscountTierMajorCategoryInfo.Append(Me.MinorCategories(MinorCategoryNumber) _
                                            .GetDeleteQueryInfo("MC" & MinorCategoryCounter.ToString() & ParameterSuffix))
            MinorCategoryCounter = MinorCategoryCounter + 1
        Next MinorCategoryNumber

        ' Delete this object
        DiscountTierMajorCategoryInfo.Append(ReturnValue)
        ' The base delete for this object comes after all minor category deletes.
        Return DiscountTierMajorCategoryInfo
    End Function

#End Region ' Delete Query

    ''' <summary>
    ''' Clears both cached collections so a later read reloads them rather than returning deleted
    ''' objects.
    ''' </summary>
    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        m_Discounts = Nothing
        m_MinorCategories = Nothing
    End Sub

#Region " DumpObject "

    ''' <summary>
    ''' Writes the IDs and number at the given indent, then nests both collections 4 spaces deeper;
    ''' reading them can trigger database loads.
    ''' </summary>
    Public Overrides Function DumpObject(Optional Indent As Integer = 0) As String
        Dim Results As New StringBuilder()
        Dim Pad As String = String.Empty
        If (Indent > 0) Then Pad = Pad.PadLeft(Indent)

        Results.Append(MyBase.DumpObject(Indent))

        Results.AppendLine(Pad & "Discount Tier ID:" & Me.DiscountTierID.ToString)
        Results.AppendLine(Pad & "Major Category ID:" & Me.m_MajorCategoryID.ToString)
        Results.AppendLine(Pad & "Major Category Number:" & Me.CategoryNumber.ToString)
        Results.Append(Me.Discounts.Dump("Discounts:", Indent + 4))
        Results.Append(Me.MinorCategories.Dump("Minor Categories:", Indent + 4))

        Return Results.ToString()
    End Function

#End Region ' DumpObject

End Class
