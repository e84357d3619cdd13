#Region " Imports "
Imports System.ComponentModel
Imports TorreTo.Data
#End Region
#Region " Class Documentation "
''' <summary>
'''  Concept Major category
''' </summary>
''' <remarks>
'''   The Major Category object... 
''' </remarks>
#End Region
#Region " Code "
''' <summary>
''' A major category belongs to a concept through ConceptID. It owns a list of minor categories that
''' is loaded from the database the first time it is used.
''' </summary>
Public Class MajorCategory
    Inherits Category
        Public Const MajorCategoryCount As Integer = 20
#Region " Class Data "
        Private m_ConceptID As Guid = Guid.Empty
        ''' <summary>
        ''' Nothing means the list is not loaded yet. The MinorCategories property loads it when it
        ''' is first read.
        ''' </summary>
        Private m_MinorCategories As NamedTimestampedObjectList(Of MinorCategory) = Nothing
#End Region
#Region " Constructors "
    Public Sub New()
                MyBase.New
        End Sub
    Public Sub New( ByVal CategoryID As Guid )
      MyBase.New(CategoryID)
    End Sub
        Public Sub New(ByVal Name As String)
            MyBase.new(Name)
        End Sub
        Public Sub New(ByVal Name As String, ByVal Number As Int32)
            MyBase.new(Name, Number)
        End Sub
        Public Sub New(ByVal Name As String, ByVal Number As Int32, ByVal RangeStart As Int32, ByVal RangeEnd As Int32)
            MyBase.new(Name, Number, RangeStart, RangeEnd)
        End Sub
    Public Sub New(ByVal SourceMajorCategory As MajorCategory)
            Copy(SourceMajorCategory)
    End Sub
#End Region
#Region " Friend Constructors "
    ''' <summary>
    ''' ConceptID is assigned after Copy because Copy overwrites it with the source's ConceptID.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceMajorCategory As MajorCategory)
            Copy(SourceMajorCategory)
      ConceptID = ThisConceptID
        End Sub
    Friend Sub New( _
      ByVal ThisConceptID As Guid, _
      ByVal Name As String _
      , ByVal Number As Int32 _
      , Optional ByVal CreateDefaultMinors As Boolean = False _
      )
    MyBase.New(Name, Number)
      ConceptID = ThisConceptID
      ' The default minors are parented by this object's ID. ConceptID is not used for them.
      If CreateDefaultMinors Then CreateDefaults()
    End Sub
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal Name As String, ByVal Number As Int32, ByVal RangeStart As Int32, ByVal RangeEnd As Int32, Optional ByVal CreateDefaultMinors As Boolean = False)
      Me.New(Name, Number, RangeStart, RangeEnd)
            ConceptId = ThisConceptID
      If CreateDefaultMinors Then CreateDefaults()
    End Sub
#End Region
#Region " Public Properties "
    <Browsable(True), Description("ID of the concept"), Category("Default"), DataObjectListParentId()> _
  Public Property [ConceptID]() As Guid
      Get
        Return m_ConceptID
      End Get
      Set(value As Guid)
        m_ConceptID = value
      End Set
    End Property
        <Browsable(True), Description("Collection of Minor Category objects"), Category("Default")> _
  Public ReadOnly Property [MinorCategories]() As NamedTimestampedObjectList(Of MinorCategory)
      Get
        ' The first read of this property queries the database when ID is set.
        If m_MinorCategories Is Nothing Then LoadMinorCategories()
        Return m_MinorCategories
      End Get
    End Property
        Public ReadOnly Property [NumberName]() As String
            Get
                ' Number 3 with Name "Shoes" gives "3 - Shoes". NameNumber gives "Shoes - 3".
                Return String.Format("{0} - {1}", Number, Name)
            End Get
        End Property
        Public ReadOnly Property [NameNumber]() As String
            Get
                Return String.Format("{0} - {1}", Name, Number)
            End Get
        End Property
#End Region
#Region " Methods "
    ''' <summary>
    ''' Reading MinorCategories here may first load the saved minors, and Clear then discards them.
    ''' The result is exactly MinorCategoryCount (10) unnamed minors numbered 1 to 10.
    ''' </summary>
    Public Sub CreateDefaults()
      MinorCategories.Clear(True)
            For i As Int32 = 1 To MinorCategory.MinorCategoryCount
                MinorCategories.Add(New MinorCategory(ID, String.Empty, i))
            Next
    End Sub
#End Region
#Region " Methods "
        ''' <summary>
        ''' With CopyAll, the minor categories are replaced by fresh copies of the source's minors
        ''' rather than shared with the source.
        ''' </summary>
        Public Overloads Sub Copy(ByVal SourceObject As MajorCategory, Optional ByVal CopyAll As Boolean = True)

            ' Copy local fields and call the parent class copy method
            MyBase.Copy(SourceObject, CopyAll)

            ' Now, Call internal (Fields & Objects in this object's domain), but external objects must
            ' be "deep" copied with specific copy calls.

            ' Continue only if an object was passed
            If SourceObject IsNot Nothing Then

                ' Now copy fields
                ConceptId = SourceObject.ConceptId
                ' Finally (if CopyAll is True) Copy associated objects...
                If CopyAll Then CopyAssociatedObjects(SourceObject)
            End If
        End Sub


        Public Sub CopyAssociatedObjects(ByVal SourceObject As MajorCategory)

            If SourceObject IsNot Nothing Then CopyMinorCategories(SourceObject)
        End Sub

        ''' <summary>
        ''' The list is cleared first so that repeated copies do not add duplicates. Reading the
        ''' source's MinorCategories can load them from the database.
        ''' </summary>
        Public Sub CopyMinorCategories(ByVal SourceObject As MajorCategory)

            If SourceObject IsNot Nothing Then
                With SourceObject
                    Me.MinorCategories.Clear(True)

                    For Each item As MinorCategory In .MinorCategories
                        Me.MinorCategories.Add(New MinorCategory(item))
                    Next
                End With
            End If

        End Sub

        ''' <summary>
        ''' Validating here, before any minor is touched, means a bad mapping throws before any item
        ''' is saved. Every key must belong to the target group, and a Nothing key throws. The
        ''' mapping count must equal the target's tier count, so a group with 4 tiers needs exactly
        ''' 4 entries. A Nothing dictionary raises NullReferenceException.
        ''' </summary>
        Public Sub SetPriceTierGroup(ByVal newPriceTierGroup As PriceTierGroup, ByVal priceTierMappings As Dictionary(Of PriceTier, PriceTier))

            For Each tier As PriceTier In priceTierMappings.Keys()
                If tier Is Nothing OrElse tier.PriceTierGroupId <> newPriceTierGroup.ID Then Throw New InvalidExpressionException("You must map the valus of the priceTierMappings from the target price tier group")
            Next

            If priceTierMappings.Count <> newPriceTierGroup.PriceTiers.Count Then Throw New InvalidExpressionException("Target price tier group and mappings length do not match")

            ' Each minor checks the mapping again and then saves its own items one by one inside
            ' this loop.
            For Each minor As MinorCategory In MinorCategories
                minor.SetPriceTierGroup(newPriceTierGroup, priceTierMappings)
            Next

        End Sub

#End Region
#Region " Minor Category Methods "
    Public Function CreateMinorCategory(ByVal Name As String, ByVal Number As Int32 _
        , ByVal RangeStart As Int32, ByVal RangeEnd As Int32) As MinorCategory
      Return New MinorCategory(ID, Name, Number, RangeStart, RangeEnd)
    End Function
#End Region
#Region " Query Builder "
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    ''' <summary>
    ''' This is shared by all MajorCategory instances and built on first access.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
      Get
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
                .Table = "MELVAVEL.MajorCategories"
                ' Only MajorCategoryID identifies the row. The other columns are plain field
                ' mappings.
                .Schema.Rows.Add("MajorCategoryID", "ID", ColumnFlags.Where Or ColumnFlags.Insert Or ColumnFlags.Update)
                .Schema.Rows.Add("ConceptId", "ConceptID")
                .Schema.Rows.Add("MajorCategoryName", "Name")
                .Schema.Rows.Add("MajorCategoryDescription", "Description")
                .Schema.Rows.Add("MajorCategoryNumber", "Number")
                .Schema.Rows.Add("MajorCategoryInventoryStart", "InventoryStart")
                .Schema.Rows.Add("MajorCategoryInventoryEnd", "InventoryEnd")
            End With
            Return NewQueryBuilder

        End Function
#End Region
#Region " Save, Load and Delete "
    ''' <summary>
    '''  Override to load minor categories
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
            ' Load base associated objects
            MyBase.LoadAssociatedObjects()

            ' Load the MinorCategories
            LoadMinorCategories()

        End Sub
        ''' <summary>
        ''' An existing list is cleared and refilled, not replaced, so callers holding the list see
        ''' the reloaded rows. For an object without an ID, the list is left empty but no longer
        ''' Nothing, so the property does not try to load again.
        ''' </summary>
        Public Sub LoadMinorCategories()
            If m_MinorCategories Is Nothing Then
                m_MinorCategories = New NamedTimestampedObjectList(Of MinorCategory)
            Else
                m_MinorCategories.Clear(True)
            End If

            If ID <> Guid.Empty Then

                Dim SQL As String = String.Empty
                ' This instance exists only to supply the MinorCategory query builder.
                Dim MC As New MinorCategory
                Dim MCQueryBuilder As QueryBuilder = MC.QueryBuilder
                Dim MCIDParam As SqlClient.SqlParameter = Nothing

                With MCQueryBuilder
                    .AppendWhere(.GetQualifiedColumn("MajorCategoryID") & " = @MajorCategoryID")

                    ' Order by
                    .AppendOrderBy("MinorCategoryNumber")

                    ' Add parameter
                    MCIDParam = New SqlClient.SqlParameter("@MajorCategoryID", ID)

                    ' Select
                    SQL = .GetSelectQuery
                End With

                ' Execute the query to load the minor categories
                Dim dt As DataTable = Connection.ExecuteDataTable(SQL, MCIDParam)
                ' The DataTable is disposed once every row has been copied into a MinorCategory by
                ' Fill.
                Using dt

                    For Each Row As DataRow In dt.Rows
                        Dim NewMC As New MinorCategory
                        NewMC.Fill(Row)
                        m_MinorCategories.Add(NewMC)
                    Next

                End Using

            End If
        End Sub
        ''' <summary>
    '''   Override to save minor categories.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()
            ' Save base associated objects
            MyBase.SaveAssociatedObjects()
            ' Call private member to save minor categories
            SaveMinorCategories()
        End Sub
        ''' <summary>
        ''' A list that was never loaded is not saved, so saving never triggers a database load. The
        ''' minors are saved under this object's ID as their parent.
        ''' </summary>
        Public Overloads Sub SaveMinorCategories()
            If m_MinorCategories IsNot Nothing Then
                ' Save minor categories
                m_MinorCategories.Save(ID, True)
            End If
        End Sub
        ''' <summary>
        ''' The statement that deletes the child minor rows comes first, and the major's own delete
        ''' is appended after it. Child rows are therefore removed before the parent row. The same
        ''' ParameterSuffix is applied so that the parameter name matches across both statements.
        ''' </summary>
        Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo

            ' NOTE: Category inherits from low level DB object (not MajorCategory) so we need
            ' NOTE: to get minor categories to update info in the cached collection.

            Dim DeleteMajorCategoryQueryInfo As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix),
                 DeleteMinorCategory As New QueryInfo

            DeleteMinorCategory.Queries.Add("DELETE FROM [MELVAVEL.MinorCategories] WHERE MajorCategoryId = @MajorCategoryId" & ParameterSuffix)

            DeleteMinorCategory.Append(DeleteMajorCategoryQueryInfo)

            Return DeleteMinorCategory

        End Function
        ''' <summary>
        '''       Event called after the object is deleted in the DB
        ''' </summary>
        Public Overrides Sub OnDeleted()
            ' Inheriteds first. This should update the status to Deleted
            MyBase.OnDeleted()

            ' Nuke the child minor categories collection as both this objects and each child
            ' in the collection are now deleted in the DB. Setting this to nothing will get next
            ' object that references this collection will get the new minor category collection of
            ' all active (non-deleted) children of this object. This is because the pattern dictates
            ' that the property creates a new collection of active child objects if the collection
            ' is not in a "ready" state; and nothing is the state after initial creation or after
            ' being deleted in the DB.
            m_MinorCategories = Nothing

        End Sub
#End Region
#Region " Debug Support "
    ''' <summary>
    ''' Dumping reads MinorCategories, which can load them from the database.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

      Dim Builder As New Text.StringBuilder,
          IndentString As String = String.Empty

      ' Setup the indent
      If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

      ' Append the object being dumped
      Builder.Append(MyBase.DumpObject(Indent))

      ' Add info for this class (Use IndentString to align output)
      Builder.AppendLine(IndentString & "ConceptID: " & ConceptID.ToString)

      ' Add a collection dump (renders out like a an array with specified prefix for each item)
      Builder.Append(MinorCategories.Dump("Minor Categories:", Indent))

      Return (Builder.ToString)
    End Function
#End Region
  End Class
#End Region
