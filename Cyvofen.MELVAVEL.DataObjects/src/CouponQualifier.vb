' Models one qualifier of a coupon together with four link-table sets that belong to it: major
' categories, minor categories, screen buttons and discount levels. Each set's field stays Nothing
' until its property is first read, and the property then calls the matching Load method, which
' joins the item's own table to the link table and filters on this qualifier's ID. The Save
' methods rewrite only sets whose field is non-null, first deleting every link row for this ID and
' then inserting one row per item. Copy replaces this object's sets with the source's contents.
' OnDeleted resets the fields so the sets load again on next access.
Imports System.ComponentModel
Imports TorreTo.Data

Public Class CouponQualifier
  Inherits UniqueTimestampedObject

#Region "Private Variables"
  ''' <summary>
  ''' ID of the owning coupon, mapped to column CouponId through the DataFieldBinding on CouponID.
  ''' </summary>
  Private m_CouponID As Guid = Guid.Empty
  Private m_SequenceNumber As Integer = 0
  ''' <summary>
  ''' Nothing means "not loaded yet". The property getter and SaveMinorCategories both rely on that
  ''' distinction, so the field should only be set by LoadMinorCategories or OnDeleted. The same
  ''' holds for the next three fields.
  ''' </summary>
  Private m_MinorCategories As NamedTimestampedObjectList(Of MinorCategory) = Nothing
  Private m_MajorCategories As NamedTimestampedObjectList(Of MajorCategory) = Nothing
  Private m_Buttons As UniqueObjectList(Of ScreenButton) = Nothing
  Private m_DiscountLevels As UniqueObjectList(Of DiscountLevel) = Nothing
#End Region


#Region "Public Properties"
  <Browsable(True), _
   Category("Default"), _
   DataFieldBinding("CouponId"), _
   Description("ID of the coupon that these qualifiers belong to"), _
   DataObjectListParentId()> _
  Public Property CouponID() As Guid
    Get
      Return m_CouponID
    End Get
    Set(ByVal value As Guid)
      m_CouponID = value
    End Set
  End Property

  ''' <summary>
  ''' Gets/Sets the Sequence Number of this specific Coupon Qualifier
  ''' </summary>
  <Browsable(True), _
   Category("Default"), _
   DataFieldBinding("CouponItemSequence"), _
   Description("Sequence Number")> _
  Public Property SequenceNumber() As Integer
    Get
      Return m_SequenceNumber
    End Get
    Set(ByVal value As Integer)
      m_SequenceNumber = value
    End Set
  End Property

  ''' <summary>
  ''' Gets the list of MinorCategories set as Qualifiers
  ''' for this coupon
  ''' </summary>
  <Browsable(True), _
   Category("Default"), _
   Description("Minor Categories")> _
  Public ReadOnly Property MinorCategories() As NamedTimestampedObjectList(Of MinorCategory)
    Get
      ' Lazy load happens on first read only. Later reads return the cached list even if the link
      ' table has changed since. Call LoadMinorCategories to refresh it.
      If m_MinorCategories Is Nothing Then
        LoadMinorCategories()
      End If
      Return m_MinorCategories
    End Get
  End Property

  ''' <summary>
  ''' Gets the list of All MajorCategories that are associated with
  ''' this coupon code
  ''' </summary>
  <Browsable(True), _
   Category("Default"), _
   Description("Major Categories")> _
  Public ReadOnly Property MajorCategories() As NamedTimestampedObjectList(Of MajorCategory)
    Get
      ' When ID is Guid.Empty, LoadMajorCategories runs no query and leaves an empty list, so an
      ' unsaved qualifier reports no major categories.
      If m_MajorCategories Is Nothing Then
        LoadMajorCategories()
      End If
      Return m_MajorCategories
    End Get
  End Property

  ''' <summary>
  ''' Gets the list of Buttons associated with this qualifier
  ''' </summary>
  <Browsable(True), _
   Category("Default"), _
   Description("Buttons")> _
  Public ReadOnly Property Buttons() As UniqueObjectList(Of ScreenButton)
    Get
      ' LoadButtons always assigns a new list, so after this call the field is non-null and later
      ' reads skip the query.
      If m_Buttons Is Nothing Then
        LoadButtons()
      End If
      Return m_Buttons
    End Get
  End Property

  ''' <summary>
  ''' Gets the list of Discounts on this Coupon Qualifier
  ''' </summary>
  <Browsable(True), _
   Category("Default"), _
   Description("Discounts")> _
  Public ReadOnly Property DiscountLevels() As UniqueObjectList(Of DiscountLevel)
    Get
      If m_DiscountLevels Is Nothing Then
        LoadDiscountLevels()
      End If
      Return m_DiscountLevels
    End Get
  End Property

#End Region


#Region "Constructors"

  Public Sub New()
    MyBase.New()

  End Sub


  Public Sub New(ByVal UniqueID As Guid)

    MyBase.New(UniqueID)

  End Sub

  ''' <summary>
  ''' No base constructor is named here, so VB runs the parameterless MyBase.New before
  ''' SequenceNumber is set.
  ''' </summary>
  Public Sub New(ByVal NewSequenceNumber As Integer)

    SequenceNumber = NewSequenceNumber

  End Sub


  ''' <summary>
  ''' The copy constructor goes through Copy with CopyAll True, so the four sets are filled from the
  ''' source as well as the scalar fields.
  ''' </summary>
  Public Sub New(ByVal SourceObject As CouponQualifier)

    MyBase.New()

    Copy(SourceObject, True)

  End Sub

#End Region

#Region "Public Methods"

  ''' <summary>
  ''' The base copy runs first, then CouponID and SequenceNumber. With CopyAll False only those
  ''' scalars are copied, and any lists already cached on this object are left as they were.
  ''' </summary>
  Public Overloads Sub Copy(ByVal SourceObject As CouponQualifier, _
                       Optional ByVal CopyAll As Boolean = True)

    MyBase.Copy(SourceObject, CopyAll)

    If SourceObject IsNot Nothing Then

      With SourceObject
        CouponID = .CouponID
        SequenceNumber = .SequenceNumber

      End With

      If CopyAll Then
        CopyAssociatedObjects(SourceObject)
      End If
    End If

  End Sub

  ''' <summary>
  ''' Reading each set on either object through its property may trigger a database load. For
  ''' example, copying into a fresh object first loads that object's own (empty-ID) sets and then
  ''' clears them.
  ''' </summary>
  Public Sub CopyAssociatedObjects(ByVal SourceObject As CouponQualifier)

    If SourceObject IsNot Nothing Then

      CopyMajorCategories(SourceObject)
      CopyMinorCategories(SourceObject)
      CopyButtons(SourceObject)
      CopyDiscountLevels(SourceObject)

    End If

  End Sub

  Public Sub CopyMajorCategories(ByVal SourceObject As CouponQualifier)

    If SourceObject IsNot Nothing Then

      ' Clear comes before AddRange so the result matches the source exactly rather than merging
      ' with what this object held. Clear(True) is passed True here as in the other Copy methods,
      ' while LoadMajorCategories calls Clear with no argument.
      MajorCategories.Clear(True)

      With SourceObject
        MajorCategories.AddRange(.MajorCategories)
      End With

    End If

  End Sub

  Public Sub CopyMinorCategories(ByVal SourceObject As CouponQualifier)

    If SourceObject IsNot Nothing Then

      MinorCategories.Clear(True)

      With SourceObject
        MinorCategories.AddRange(.MinorCategories)
      End With

    End If

  End Sub

  Public Sub CopyButtons(ByVal SourceObject As CouponQualifier)

    If SourceObject IsNot Nothing Then

      Buttons.Clear(True)

      With SourceObject
        Buttons.AddRange(.Buttons)
      End With

    End If

  End Sub

  Public Sub CopyDiscountLevels(ByVal SourceObject As CouponQualifier)

    If SourceObject IsNot Nothing Then

      DiscountLevels.Clear(True)

      With SourceObject
        DiscountLevels.AddRange(.DiscountLevels)
      End With

    End If

  End Sub

#End Region

#Region "Persistence"

  ''' <summary>
  ''' Shared, so one QueryBuilder serves every CouponQualifier instance. It is built on the first
  ''' read of BaseQueryBuilder.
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

  ''' <summary>
  ''' Extends the base builder with this type's table. It maps the key column CouponQualifierId to
  ''' the ID property with ColumnFlags.Everything, then calls BindAttributes so the DataFieldBinding
  ''' attributes (CouponId, CouponItemSequence) become columns too.
  ''' </summary>
  Private Function CreatePrivateQueryBuilder() As QueryBuilder

    Dim oQueryBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)

    With oQueryBuilder
      .Table = "MELVAVEL.Coupons.Qualifiers"

      .Schema.Rows.Add("CouponQualifierId", "ID", ColumnFlags.Everything)

      BindAttributes(oQueryBuilder)

    End With

    Return oQueryBuilder

  End Function


  ''' <summary>
  ''' Loads all four sets eagerly. The Load methods called here use their default False for
  ''' LoadAssociatedObjects, so child objects are not loaded further.
  ''' </summary>
  Public Overrides Sub LoadAssociatedObjects()

    MyBase.LoadAssociatedObjects()

    LoadButtons()
    LoadMajorCategories()
    LoadMinorCategories()
    LoadDiscountLevels()

  End Sub

  ''' <summary>
  ''' Replaces m_Buttons with a new list on every call. Unlike major categories and discount levels,
  ''' the query runs even when ID is Guid.Empty.
  ''' </summary>
  Public Sub LoadButtons(Optional ByVal LoadAssociatedObjects As Boolean = False)

    m_Buttons = New UniqueObjectList(Of ScreenButton)

    ' A fresh ScreenButton supplies a builder for the button table; the join, where and order-by
    ' clauses are then appended to it.
    Dim qbBase As QueryBuilder = (New ScreenButton()).QueryBuilder

    qbBase.TableAlias = "mgb"
    ' A button's link row matches on the ScreenLayoutId column of the button table. The same
    ' column supplies the Guid for each new ScreenButton below.
    qbBase.AppendJoin("INNER JOIN [MELVAVEL.Coupons.Qualifiers.Buttons] ON [MELVAVEL.Coupons.Qualifiers.Buttons].ButtonId = " & qbBase.GetQualifiedColumn("ScreenLayoutId"))
    qbBase.AppendWhere("[MELVAVEL.Coupons.Qualifiers.Buttons].CouponQualifierId = @CouponQualifierId")
    qbBase.AppendOrderBy("ScreenLayoutName")

    Using oDataTable As DataTable = Connection.ExecuteDataTable(qbBase.GetSelectQuery(), New SqlClient.SqlParameter("@CouponQualifierID", ID))

      If oDataTable IsNot Nothing AndAlso oDataTable.Rows.Count > 0 Then
        For Each oRow As DataRow In oDataTable.Rows
          ' The value returned by Add is filled from the row, so each button holds the selected
          ' columns, and the list is ordered by ScreenLayoutName.
          m_Buttons.Add(New ScreenButton(New Guid(oRow.Item("ScreenLayoutId").ToString()))).Fill(oRow)
        Next
      End If
    End Using


  End Sub

  ''' <summary>
  ''' Reuses the existing list when there is one, clearing it so references held by callers see the
  ''' reloaded contents.
  ''' </summary>
  Public Sub LoadMinorCategories()

    Dim oSelectParameter As SqlClient.SqlParameter
    Dim qbMinorCategory As QueryBuilder
    Dim SelectQuery As String = String.Empty
    Dim oBuilder As System.Text.StringBuilder
    ' The first MinorCategory only provides the query builder. Each row then gets its own new
    ' instance.
    Dim oMinorCategory As MinorCategory = New MinorCategory()

    If m_MinorCategories Is Nothing Then
      m_MinorCategories = New NamedTimestampedObjectList(Of MinorCategory)
    Else
      m_MinorCategories.Clear(True)
    End If

    qbMinorCategory = oMinorCategory.QueryBuilder()
    oSelectParameter = Nothing
    oBuilder = New System.Text.StringBuilder()
    oBuilder.Append("INNER JOIN [MELVAVEL.Coupons.Qualifiers.MinorCategories] ON [MELVAVEL.Coupons.Qualifiers.MinorCategories].MinorCategoryId = ")
    oBuilder.Append(qbMinorCategory.GetQualifiedColumn("MinorCategoryId"))
    qbMinorCategory.AppendJoin(oBuilder.ToString())
    qbMinorCategory.AppendWhere("[MELVAVEL.Coupons.Qualifiers.MinorCategories].CouponQualifierId = @CouponQualifierID")
    qbMinorCategory.AppendOrderBy("MinorCategoryNumber")

    oSelectParameter = New SqlClient.SqlParameter("@CouponQualifierID", ID)
    SelectQuery = qbMinorCategory.GetSelectQuery()

    Using oDataTable As DataTable = Connection.ExecuteDataTable(SelectQuery, oSelectParameter)

      ' No Nothing check is made on the table here, unlike LoadButtons; rows arrive ordered by
      ' MinorCategoryNumber.
      For Each dRow As DataRow In oDataTable.Rows
        oMinorCategory = New MinorCategory()
        oMinorCategory.Fill(dRow)
        m_MinorCategories.Add(oMinorCategory)
      Next

    End Using

  End Sub

  ''' <summary>
  ''' When LoadAssociatedObjects is True, each major category also loads its own associations, which
  ''' costs one extra round of queries per row.
  ''' </summary>
  Public Sub LoadMajorCategories(Optional ByVal LoadAssociatedObjects As Boolean = False)

    Dim oSelectParameter As SqlClient.SqlParameter
    Dim qbMajorCategory As QueryBuilder
    Dim SelectQuery As String
    Dim oBuilder As System.Text.StringBuilder
    Dim oDataTable As DataTable
    Dim oMajorCategory As MajorCategory
    Dim oMajorCategoryTemplate As MajorCategory

    If m_MajorCategories Is Nothing Then
      m_MajorCategories = New NamedTimestampedObjectList(Of MajorCategory)
    Else
      m_MajorCategories.Clear()
    End If

    ' Skipping the query when ID is empty keeps a never-saved qualifier from querying the link
    ' table; the list is left empty but non-null.
    If ID <> Guid.Empty Then

      SelectQuery = String.Empty
      oMajorCategoryTemplate = New MajorCategory()

      qbMajorCategory = oMajorCategoryTemplate.QueryBuilder()
      oSelectParameter = Nothing
      oBuilder = New System.Text.StringBuilder()

      oBuilder.Append("INNER JOIN [MELVAVEL.Coupons.Qualifiers.MajorCategories] ON [MELVAVEL.Coupons.Qualifiers.MajorCategories].MajorCategoryId = ")
      oBuilder.Append(qbMajorCategory.GetQualifiedColumn("MajorCategoryId"))

      qbMajorCategory.AppendJoin(oBuilder.ToString())
      qbMajorCategory.AppendWhere("[MELVAVEL.Coupons.Qualifiers.MajorCategories].CouponQualifierId = @CouponQualifierID")
      qbMajorCategory.AppendOrderBy("MajorCategoryNumber")

      oSelectParameter = New SqlClient.SqlParameter("@CouponQualifierID", ID)
      SelectQuery = qbMajorCategory.GetSelectQuery()

      oDataTable = Connection.ExecuteDataTable(SelectQuery, oSelectParameter)

      For Each dRow As DataRow In oDataTable.Rows
        oMajorCategory = New MajorCategory()
        oMajorCategory.Fill(dRow)

        If LoadAssociatedObjects Then
          oMajorCategory.LoadAssociatedObjects()
        End If

        m_MajorCategories.Add(oMajorCategory)
      Next

    End If

  End Sub

  ''' <summary>
  ''' Same pattern as LoadMajorCategories: the list is reused and cleared, the query runs only for a
  ''' non-empty ID, and rows are ordered by DiscountLevelNumber.
  ''' </summary>
  Public Sub LoadDiscountLevels(Optional ByVal LoadAssociatedObjects As Boolean = False)

    Dim oSelectParameter As SqlClient.SqlParameter
    Dim qbDiscountLevel As QueryBuilder
    Dim SelectQuery As String
    Dim oBuilder As System.Text.StringBuilder
    Dim oDiscountLevel As DiscountLevel
    Dim oDiscountLevelTemplate As DiscountLevel

    If m_DiscountLevels Is Nothing Then
      m_DiscountLevels = New UniqueObjectList(Of DiscountLevel)
    Else
      m_DiscountLevels.Clear(True)
    End If

    If ID <> Guid.Empty Then

      SelectQuery = String.Empty
      oDiscountLevelTemplate = New DiscountLevel()

      qbDiscountLevel = oDiscountLevelTemplate.QueryBuilder()
      oSelectParameter = Nothing
      oBuilder = New System.Text.StringBuilder()

      oBuilder.Append("INNER JOIN [MELVAVEL.Coupons.Qualifiers.DiscountLevels] ON [MELVAVEL.Coupons.Qualifiers.DiscountLevels].DiscountLevelId = ")
      oBuilder.Append(qbDiscountLevel.GetQualifiedColumn("DiscountLevelId"))

      qbDiscountLevel.AppendJoin(oBuilder.ToString())
      qbDiscountLevel.AppendWhere("[MELVAVEL.Coupons.Qualifiers.DiscountLevels].CouponQualifierId = @CouponQualifierID")
      qbDiscountLevel.AppendOrderBy("DiscountLevelNumber")

      oSelectParameter = New SqlClient.SqlParameter("@CouponQualifierID", ID)
      SelectQuery = qbDiscountLevel.GetSelectQuery()

      Using oDataTable As DataTable = Connection.ExecuteDataTable(SelectQuery, oSelectParameter)

        For Each dRow As DataRow In oDataTable.Rows
          oDiscountLevel = New DiscountLevel()
          oDiscountLevel.Fill(dRow)

          If LoadAssociatedObjects Then
            oDiscountLevel.LoadAssociatedObjects()
          End If

          m_DiscountLevels.Add(oDiscountLevel)
        Next

      End Using

    End If

  End Sub

  ''' <summary>
  ''' The base associations are saved first, then buttons, major categories, minor categories and
  ''' discount levels. Each set goes through its own ExecuteTransaction call, so one set can be
  ''' written while a later one fails.
  ''' </summary>
  Public Overrides Sub SaveAssociatedObjects()
    MyBase.SaveAssociatedObjects()

    SaveButtons()

    ' Coupon Qualifiers
    SaveMajorCategories()
    SaveMinorCategories()

    SaveDiscountLevels()

  End Sub

  Public Sub SaveButtons()

    Dim i As Integer
    Dim ParameterName As String = String.Empty
    Dim DeleteQuery As String = String.Empty
    Dim ButtonQueries As List(Of String)
    Dim ButtonParameters As List(Of SqlClient.SqlParameter)

    ' Checking the field, not the property, means a set that was never loaded is neither loaded
    ' nor wiped. Its stored link rows stay untouched.
    If m_Buttons IsNot Nothing Then
      ButtonQueries = New List(Of String)
      ButtonParameters = New List(Of SqlClient.SqlParameter)

      ParameterName = String.Empty
      DeleteQuery = String.Empty
      i = 0

      ButtonQueries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.Buttons] WHERE CouponQualifierId = @CouponQualifierID")
      ButtonParameters.Add(New System.Data.SqlClient.SqlParameter("@CouponQualifierID", ID))

      For Each tButton As ScreenButton In Buttons

        ' Numbered names keep each insert's button ID distinct, while all inserts share the single
        ' @CouponQualifierID parameter.
        ParameterName = "@Param" & i.ToString()
        ButtonQueries.Add("INSERT INTO [MELVAVEL.Coupons.Qualifiers.Buttons] (CouponQualifierId, ButtonId) VALUES (@CouponQualifierID, " & ParameterName & ")")
        ButtonParameters.Add(New System.Data.SqlClient.SqlParameter(ParameterName, tButton.ID))
        i += 1
      Next

      Connection.ExecuteTransaction(ButtonQueries, ButtonParameters.ToArray())
    End If

  End Sub

  Public Sub SaveMinorCategories()

    Dim i As Integer
    Dim ParameterName As String = String.Empty
    Dim MinorCategoryQueries As List(Of String)
    Dim MinorCategoryParameters As List(Of SqlClient.SqlParameter)

    ' An empty but loaded list still runs the DELETE, so clearing the list and saving removes
    ' every stored minor-category link for this qualifier.
    If m_MinorCategories IsNot Nothing Then
      MinorCategoryQueries = New List(Of String)
      MinorCategoryParameters = New List(Of SqlClient.SqlParameter)

      ParameterName = String.Empty
      i = 0

      MinorCategoryQueries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.MinorCategories] WHERE CouponQualifierId = @CouponQualifierID")
      MinorCategoryParameters.Add(New System.Data.SqlClient.SqlParameter("@CouponQualifierID", ID))

      For Each tMinorCategory As MinorCategory In m_MinorCategories

        ParameterName = "@Param" & i.ToString()
        MinorCategoryQueries.Add("INSERT INTO [MELVAVEL.Coupons.Qualifiers.MinorCategories] (CouponQualifierId, MinorCategoryId) VALUES (@CouponQualifierID, " & ParameterName & ")")
        MinorCategoryParameters.Add(New System.Data.SqlClient.SqlParameter(ParameterName, tMinorCategory.ID))
        i += 1
      Next

      Connection.ExecuteTransaction(MinorCategoryQueries, MinorCategoryParameters.ToArray())
    End If

  End Sub

  Public Sub SaveMajorCategories()

    Dim i As Integer
    Dim ParameterName As String = String.Empty
    Dim MajorCategoryQueries As List(Of String)
    Dim MajorCategoryParameters As List(Of SqlClient.SqlParameter)

    ' Major categories follow the same delete-then-insert pattern as buttons: the DELETE is always
    ' present, followed by one INSERT per item with @Param0, @Param1 and so on.
    If m_MajorCategories IsNot Nothing Then
      MajorCategoryQueries = New List(Of String)
      MajorCategoryParameters = New List(Of SqlClient.SqlParameter)

      ParameterName = String.Empty
      i = 0

      MajorCategoryQueries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.MajorCategories] WHERE CouponQualifierId = @CouponQualifierID")
      MajorCategoryParameters.Add(New System.Data.SqlClient.SqlParameter("@CouponQualifierID", ID))

      For Each tMajorCategory As MajorCategory In m_MajorCategories

        ParameterName = "@Param" & i.ToString()
        MajorCategoryQueries.Add("INSERT INTO [MELVAVEL.Coupons.Qualifiers.MajorCategories] (CouponQualifierId, MajorCategoryId) VALUES (@CouponQualifierID, " & ParameterName & ")")
        MajorCategoryParameters.Add(New System.Data.SqlClient.SqlParameter(ParameterName, tMajorCategory.ID))
        i += 1
      Next

      Connection.ExecuteTransaction(MajorCategoryQueries, MajorCategoryParameters.ToArray())
    End If

  End Sub

  Public Sub SaveDiscountLevels()

    Dim i As Integer
    Dim ParameterName As String = String.Empty
    Dim DiscountLevelQueries As List(Of String)
    Dim DiscountLevelParameters As List(Of SqlClient.SqlParameter)

    If m_DiscountLevels IsNot Nothing Then
      DiscountLevelQueries = New List(Of String)
      DiscountLevelParameters = New List(Of SqlClient.SqlParameter)

      ParameterName = String.Empty
      i = 0

      DiscountLevelQueries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.DiscountLevels] WHERE CouponQualifierId = @CouponQualifierID")
      DiscountLevelParameters.Add(New System.Data.SqlClient.SqlParameter("@CouponQualifierID", ID))

      ' The property is read here, but the field was checked non-null just above, so no load is
      ' triggered.
      For Each tDiscountLevel As DiscountLevel In DiscountLevels


        ParameterName = "@Param" & i.ToString()
        DiscountLevelQueries.Add("INSERT INTO [MELVAVEL.Coupons.Qualifiers.DiscountLevels] (CouponQualifierId, DiscountLevelId) VALUES (@CouponQualifierID, " & ParameterName & ")")
        DiscountLevelParameters.Add(New System.Data.SqlClient.SqlParameter(ParameterName, tDiscountLevel.ID))
        i += 1

      Next

      Connection.ExecuteTransaction(DiscountLevelQueries, DiscountLevelParameters.ToArray())

    End If

  End Sub

  ''' <summary>
  ''' The link-table deletes come first and the base query info is appended after them, so link rows
  ''' are removed before the qualifier row itself.
  ''' </summary>
  Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo

    Dim oBaseQueryInfo As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
    Dim oDeleteCommand As QueryInfo = New QueryInfo()

    ' ParameterSuffix lets several deletes share one batch. With suffix "_2" the name becomes
    ' @CouponQualifierId_2, and a parameter with that exact name must go with the combined query
    ' info.
    oDeleteCommand.Queries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.Buttons] WHERE CouponQualifierId = @CouponQualifierId" & ParameterSuffix)
    oDeleteCommand.Queries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.MajorCategories] WHERE CouponQualifierId = @CouponQualifierId" & ParameterSuffix)
    oDeleteCommand.Queries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.MinorCategories] WHERE CouponQualifierId = @CouponQualifierId" & ParameterSuffix)
    oDeleteCommand.Queries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.DiscountLevels] WHERE CouponQualifierId = @CouponQualifierId" & ParameterSuffix)

    oDeleteCommand.Append(oBaseQueryInfo)

    Return oDeleteCommand

  End Function

  ''' <summary>
  ''' After a delete the cached sets no longer match stored data. Resetting the fields to Nothing
  ''' forces a reload on next access and makes the Save methods skip them.
  ''' </summary>
  Public Overrides Sub OnDeleted()

    MyBase.OnDeleted()
    m_Buttons = Nothing
    m_MajorCategories = Nothing
    m_MinorCategories = Nothing
    m_DiscountLevels = Nothing

  End Sub

  ''' <summary>
  ''' Reading each set through its property may query the database before it is dumped.
  ''' </summary>
  Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

    Dim oOutput As New System.Text.StringBuilder
    Dim Spacer As String = String.Empty

    If Indent > 0 Then
      Spacer = Spacer.PadLeft(Indent)
    End If

    oOutput.Append(MyBase.DumpObject(Indent))
    oOutput.Append(Buttons.Dump("Buttons:", Indent))
    oOutput.Append(MajorCategories.Dump("Major Categories:", Indent))
    oOutput.Append(MinorCategories.Dump("Minor Categories:", Indent))
    oOutput.Append(DiscountLevels.Dump("Discount Levels:", Indent))

    Return oOutput.ToString()

  End Function

#End Region

End Class
