' Represents one minor category within a discount tier and owns the discount flags for that pair,
' keyed by discount number. Its query reads the minor-category discount table and returns each
' tier and category pair once. It joins the minor category table to get the category number. The
' discounts load lazily through Discounts or LoadDiscounts and are written back by SaveDiscounts
' only when they have been loaded. Save and Load act only on these associated discounts and never
' read or write the pair's own row.
Imports System.Text
Imports TorreTo.Data

Public Class DiscountTierMinorCategory
    Inherits DataObject

#Region "Variables"
    Private m_DiscountTierID As Guid
    Private m_MinorCategoryID As Guid
    Private m_CategoryNumber As Integer
    ''' <summary>
    ''' Stays Nothing until Discounts is first read or LoadDiscounts runs. After that this class
    ''' only clears and refills it and never sets it back to Nothing.
    ''' </summary>
    Private m_Discounts As DataObjectDictionary(Of Integer, MinorCategoryDiscount)

    ''' <summary>
    ''' Shared by every instance and built once, on the first use of BaseQueryBuilder.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
#End Region

#Region "Public Properties"
    <DataObjectListParentId(), System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("ID of the Discount Tier that this setting applies to")> _
    Public Property DiscountTierID() As Guid
        Get
            Return m_DiscountTierID
        End Get

        Set(ByVal Value As Guid)
            m_DiscountTierID = Value
        End Set
    End Property

    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("ID of the major category that is discount applies to")> _
    Public Property MinorCategoryID() As Guid
        Get
            Return m_MinorCategoryID
        End Get

        Set(ByVal Value As Guid)
            m_MinorCategoryID = Value
        End Set
    End Property

    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("Category Number")> _
    Public Property CategoryNumber() As Integer
        Get
            Return m_CategoryNumber
        End Get

        Set(ByVal Value As Integer)
            m_CategoryNumber = Value
        End Set
    End Property

    Public ReadOnly Property Discounts() As DataObjectDictionary(Of Integer, MinorCategoryDiscount)
        Get
            ' The first read runs a database query. If either ID is still empty at that moment,
            ' the dictionary stays empty, and setting the IDs later won't refill it until
            ' LoadDiscounts is called.
            If (m_Discounts Is Nothing) Then LoadDiscounts()
            Return m_Discounts
        End Get
    End Property
#End Region

#Region "Construction, Finalization and Disposal"
    Public Sub New()
        MyBase.New()

        m_DiscountTierID = Guid.Empty
        m_MinorCategoryID = Guid.Empty
        ' Assigning Nothing to an Integer stores 0.
        m_CategoryNumber = Nothing
        m_Discounts = Nothing
    End Sub

    Public Sub New(ByVal SourceCategory As DiscountTierMinorCategory)
        Me.New()

        Copy(SourceCategory)
    End Sub

    ''' <summary>
    ''' Only the category's number and ID are taken. The discounts stay unloaded until they are
    ''' first read.
    ''' </summary>
    Public Sub New(ByVal MyDiscountTierID As Guid, ByVal SourceMinorCategory As MinorCategory)
        Me.New()

        Me.DiscountTierID = MyDiscountTierID
        With SourceMinorCategory
            Me.CategoryNumber = .Number
            Me.MinorCategoryID = .ID
        End With
    End Sub

    Public Overloads Sub Copy(ByVal SourceCategory As DiscountTierMinorCategory, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceCategory, CopyAll)
        If (Not SourceCategory Is Nothing) Then
            With SourceCategory
                ' Only the category ID and number are taken here. The discounts follow only when
                ' CopyAll is True.
                Me.m_MinorCategoryID = .m_MinorCategoryID
                Me.CategoryNumber = .CategoryNumber
            End With

            If CopyAll Then Me.CopyAssociatedObjects(SourceCategory)
        End If
    End Sub

    Public Sub CopyAssociatedObjects(ByVal SourceCategory As DiscountTierMinorCategory)
        If (Not SourceCategory Is Nothing) Then
            Me.CopyMinorCategoryDiscounts(SourceCategory)
        End If
    End Sub

    Public Sub CopyMinorCategoryDiscounts(ByVal SourceCategory As DiscountTierMinorCategory)
        If (Not SourceCategory Is Nothing) Then
            ' Reading Me.Discounts may first load this pair's stored discounts from the database.
            ' Clearing them leaves only the source's entries.
            Me.Discounts.Clear(True)
            For Each DiscountNumber As Integer In SourceCategory.Discounts.Keys
                ' Each entry is a new discount built from the source's, keyed by its own Number
                ' rather than the source key.
                Me.Discounts.Add(SourceCategory.Discounts(DiscountNumber).Number, New MinorCategoryDiscount(SourceCategory.Discounts(DiscountNumber)))
            Next
        End If
    End Sub
#End Region

#Region "Overriden methods"
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If (m_QueryBuilder Is Nothing) Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim ReturnValue As New QueryBuilder(MyBase.BaseQueryBuilder)
        Dim sbSelectJoin As StringBuilder

        With ReturnValue
            .Table = "MELVAVEL.DiscountTiers.MinorCategory.Discounts"
            .TableAlias = "d"
            ' The table has a row for each discount number, so one tier and category pair repeats.
            ' Distinct returns each identical selected row only once.
            .Distinct = True

            .Schema.Rows.Add(New Object() {"DiscountTierId", "DiscountTierID", ColumnFlags.Everything})
            .Schema.Rows.Add(New Object() {"MinorCategoryId", "MinorCategoryID", ColumnFlags.Everything})
            ' On select, the category number comes from the joined minor category table through
            ' the mi alias, not from this table.
            .Schema.Rows.Add(New Object() {"mi.MinorCategoryNumber AS 'CategoryNumber'", "CategoryNumber", ColumnFlags.Select})

            ' On write, CategoryNumber goes to this table's own column.
            .Schema.Rows.Add(New Object() {"CategoryNumber", "CategoryNumber", ColumnFlags.Write})

            'Add qualified column to select
            sbSelectJoin = New StringBuilder(.SelectJoin)

            With sbSelectJoin
                ' Provides the mi alias used above. Because the join is inner, a pair with no
                ' matching minor category row is not returned.
                .Append(" INNER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryId = ")
                .Append(ReturnValue.GetAliasedColumn("MinorCategoryId"))
            End With

            .SelectJoin = sbSelectJoin.ToString()
        End With

        Return ReturnValue
    End Function

    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        ' Only the discounts are written, and only when SaveAll is True. The result is True in
        ' every case.
        If (SaveAll) Then SaveAssociatedObjects()
        Return True
    End Function

    Public Overrides Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
        ' Nothing is read unless LoadAll is True, and then only the discounts. The result is True
        ' in every case.
        If (LoadAll) Then LoadAssociatedObjects()
        Return True
    End Function

    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        LoadDiscounts()
    End Sub

    Public Sub LoadDiscounts()
        If (m_Discounts Is Nothing) Then
            m_Discounts = New DataObjectDictionary(Of Integer, MinorCategoryDiscount)
        Else
            m_Discounts.Clear(True)
        End If

        'load discounts
        If (Not Me.DiscountTierID.Equals(Guid.Empty) AndAlso Not Me.MinorCategoryID.Equals(Guid.Empty)) Then
            Dim SQLQuery As String = String.Empty
            Dim tmpDiscount As MinorCategoryDiscount
            Dim lstParams As New List(Of System.Data.SqlClient.SqlParameter)
            Dim dr As DataRow

            ' A new discount object supplies a query builder for its own table. The two WHERE
            ' conditions narrow that builder to this tier and category.
            tmpDiscount = New MinorCategoryDiscount
            With tmpDiscount.QueryBuilder
                .AppendWhere(.GetQualifiedColumn("DiscountTierId") + " = @DiscountTierID")
                .AppendWhere(.GetQualifiedColumn("MinorCategoryId") + " = @MinorCategoryID")

                lstParams.Add(New Data.SqlClient.SqlParameter("@DiscountTierID", Me.DiscountTierID))
                lstParams.Add(New Data.SqlClient.SqlParameter("@MinorCategoryID", Me.MinorCategoryID))

                SQLQuery = .GetSelectQuery()
            End With

            Using dt As DataTable = Connection.ExecuteDataTable(SQLQuery, lstParams.ToArray())
                For Each dr In dt.Rows
                    Dim tmpMinorCategoryDiscount As New MinorCategoryDiscount
                    tmpMinorCategoryDiscount.Fill(dr)
                    ' Each row becomes a discount keyed by its Number.
                    Me.m_Discounts.Add(tmpMinorCategoryDiscount.Number, tmpMinorCategoryDiscount)
                Next
            End Using
        End If
    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        SaveDiscounts()
    End Sub

    Public Sub SaveDiscounts()
        If (Not m_Discounts Is Nothing) Then
            ' Skipped when the discounts were never loaded, so an untouched object writes no
            ' discount rows.
            Me.m_Discounts.Save(Me.DiscountTierID, True)
        End If
    End Sub

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New StringBuilder
        Dim Pad As String = String.Empty

        ' Pad is Indent spaces, so 3 gives three spaces. An Indent of zero or less leaves it
        ' empty.
        If Indent > 0 Then Pad = Pad.PadLeft(Indent)

        sb.Append(MyBase.DumpObject(Indent))
        sb.AppendLine(Pad + "Discount Tier ID:" + Me.DiscountTierID.ToString())
        sb.AppendLine(Pad + "Minor Category ID:" + Me.m_MinorCategoryID.ToString())
        sb.AppendLine(Pad + "Minor Category Number:" + Me.CategoryNumber.ToString())

        ' Reading Discounts here can trigger a database load. The entries are nested four columns
        ' deeper.
        sb.Append(Me.Discounts.Dump("Discounts:", Indent + 4))

        Return sb.ToString()
    End Function

#End Region

End Class
