' Represents one major category's tax settings within a tax tier. The row lives in the tax-tier
' major-category table and is joined to the major-category table for its number. The tier and
' category GUIDs identify the row and scope two child collections, taxes and minor categories,
' each keyed by its own number. Both collections load lazily from the database on first access and
' are saved through SaveAssociatedObjects with the tier ID as parent. Copying follows the same
' path: scalar fields first, then, when requested, fresh copies of every child object.
Imports TorreTo.Data
Imports System.Text
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Base object that contains settings for a given Tax Tier that are
''' applied and embedded into Menu content for a specific tax tier's
''' printing.
''' </summary>
Public Class TaxTierMajorCategory
    Inherits TimestampedObject

#Region "Public Properties"
    ''' <summary>
    ''' Acts as the parent ID when this object sits in a list. Both child queries filter on it, so
    ''' it must be set before Taxes or MinorCategories is first read, or they load empty.
    ''' </summary>
    <Browsable(True), DataObjectListParentId()> _
    <Description("ID of the Tax Tier that this setting applies to"), Category("Default")> _
    Public Property TaxTierID As Guid
        Get
            Return m_TaxTierID
        End Get
        Set(ByVal value As Guid)
            m_TaxTierID = value
        End Set
    End Property
    Private m_TaxTierID As Guid = Guid.Empty

    <Browsable(True), Description("ID of the major category that this Tax applies to"), Category("Default")> _
    Public Property MajorCategoryID As Guid
        Get
            Return m_MajorCategoryID
        End Get
        Set(ByVal value As Guid)
            m_MajorCategoryID = value
        End Set
    End Property
    Private m_MajorCategoryID As Guid = Guid.Empty

    <Browsable(True), Description("Category Number"), Category("Default")> _
    Public Property CategoryNumber As Integer
        Get
            Return m_CategoryNumber
        End Get
        Set(ByVal value As Integer)
            m_CategoryNumber = value
        End Set
    End Property
    Private m_CategoryNumber As Integer = 0

    <Browsable(True), Description("Description"), Category("Default")> _
    Public Property UseDryAreaTaxRules As Boolean
        Get
            Return m_UseDryAreaTaxRules
        End Get
        Set(ByVal value As Boolean)
            m_UseDryAreaTaxRules = value
        End Set
    End Property
    Private m_UseDryAreaTaxRules As Boolean = False

    <Browsable(True), Description("m_SalesButtonItemType"), Category("Default")> _
    Public Property SalesButtonItemType As Integer
        Get
            Return m_SalesButtonItemType
        End Get
        Set(ByVal value As Integer)
            m_SalesButtonItemType = value
        End Set
    End Property
    Private m_SalesButtonItemType As Integer

    ''' <summary>
    ''' The first read runs LoadTaxes. Once the dictionary exists, even empty because the IDs were
    ''' unset, later reads return it without querying again until LoadTaxes is called directly.
    ''' </summary>
    Public ReadOnly Property Taxes As DataObjectDictionary(Of Integer, MajorCategoryTax)
        Get
            If m_Taxes Is Nothing Then LoadTaxes()
            Return m_Taxes
        End Get
    End Property
    Private m_Taxes As DataObjectDictionary(Of Integer, MajorCategoryTax) = Nothing

    ''' <summary>
    ''' Uses the same lazy pattern as Taxes, but the load triggered here does not load each minor
    ''' category's own associated objects.
    ''' </summary>
    Public ReadOnly Property MinorCategories As DataObjectDictionary(Of Integer, TaxTierMinorCategory)
        Get
            If m_MinorCategories Is Nothing Then LoadMinorCategories(False)
            Return m_MinorCategories
        End Get
    End Property
    Private m_MinorCategories As DataObjectDictionary(Of Integer, TaxTierMinorCategory) = Nothing

#End Region

#Region "Constructors"
    Public Sub New()
        ' Nothing needed here, just runs base object constructors
    End Sub

    ''' <summary>
    ''' Takes only the ID and number from the source, so TaxTierID stays Guid.Empty. The source must
    ''' not be Nothing.
    ''' </summary>
    Public Sub New(ByVal SourceMajorCategory As MajorCategory)
        With SourceMajorCategory
            Me.MajorCategoryID = .ID
            Me.CategoryNumber = .Number
        End With
    End Sub

    ''' <summary>
    ''' Chains to the constructor above, then sets the button item type directly on the field.
    ''' </summary>
    Public Sub New(ByVal SourceMajorCategory As MajorCategory, ByVal MySalesButtonItemType As Integer)
        Me.New(SourceMajorCategory)
        m_SalesButtonItemType = MySalesButtonItemType
    End Sub

    Public Sub New(ByVal SourceCategory As TaxTierMajorCategory)
        Me.Copy(SourceCategory, True)
    End Sub
#End Region

#Region "Copy Methods"
    ''' <summary>
    ''' Runs the base copy first, then the four scalar fields. TaxTierID is not assigned here. Child
    ''' collections are replaced only when CopyAll is True.
    ''' </summary>
    Public Sub Copy(ByVal SourceCategory As TaxTierMajorCategory, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(CType(SourceCategory, DataObject), CopyAll)

        If SourceCategory IsNot Nothing AndAlso TypeOf (SourceCategory) Is TaxTierMajorCategory Then
            With SourceCategory
                Me.m_MajorCategoryID = .m_MajorCategoryID
                Me.CategoryNumber = .CategoryNumber
                Me.m_SalesButtonItemType = .m_SalesButtonItemType
                Me.m_UseDryAreaTaxRules = .m_UseDryAreaTaxRules

                If CopyAll Then CopyAssociatedObjects(SourceCategory)
            End With
        End If
    End Sub

    Public Sub CopyAssociatedObjects(ByVal SourceCategory As TaxTierMajorCategory)
        If SourceCategory IsNot Nothing Then
            CopyTaxes(SourceCategory)
            CopyMinorCategories(SourceCategory)
        End If
    End Sub

    ''' <summary>
    ''' Reading Me.Taxes may trigger a database load that Clear(True) then discards, and the
    ''' source's Taxes getter can load from the database too. Each copy is keyed by the tax's Number
    ''' rather than by the source key.
    ''' </summary>
    Public Sub CopyTaxes(ByVal SourceCategory As TaxTierMajorCategory)
        If SourceCategory IsNot Nothing Then
            Me.Taxes.Clear(True)

            For Each tax In SourceCategory.Taxes.Keys
                Me.Taxes.Add(SourceCategory.Taxes(tax).Number, New MajorCategoryTax(SourceCategory.Taxes(tax)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as CopyTaxes, keying each new minor category by its CategoryNumber.
    ''' </summary>
    Public Sub CopyMinorCategories(ByVal SourceCategory As TaxTierMajorCategory)
        If SourceCategory IsNot Nothing Then
            Me.MinorCategories.Clear(True)

            For Each category In SourceCategory.MinorCategories.Keys
                Me.MinorCategories.Add(SourceCategory.MinorCategories(category).CategoryNumber, New TaxTierMinorCategory(SourceCategory.MinorCategories(category)))
            Next
        End If
    End Sub
#End Region

#Region "Database Interaction Implementation"
    ''' <summary>
    ''' The builder is held in a shared field, so it is created once and reused by every instance.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
        Dim bq As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)

        With bq
            .Table = "MELVAVEL.TaxTiers.MajorCategories"

            ' Each schema row holds the column expression, the property it maps to and its flags.
            ' The two GUID rows form the composite key.
            .Schema.Rows.Add(New Object() {"TaxTierId", "TaxTierID", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey Or ColumnFlags.SelectOnly})
            .Schema.Rows.Add(New Object() {"MajorCategoryId", "MajorCategoryID", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey Or ColumnFlags.SelectOnly})
            ' CategoryNumber is selected from the joined major-category table under an alias,
            ' while the UpdateOnly row below targets this table's own column. Loaded objects
            ' therefore show the master category's number.
            .Schema.Rows.Add(New Object() {"mj.MajorCategoryNumber AS 'CategoryNumber'", "CategoryNumber", ColumnFlags.Common})
            .Schema.Rows.Add(New Object() {"CategoryNumber", "CategoryNumber", ColumnFlags.UpdateOnly})
            .Schema.Rows.Add(New Object() {"SalesButtonItemType", "SalesButtonItemType"})

            ' With the INNER JOIN, a row whose MajorCategoryId has no match in the major-category
            ' table is not returned by selects.
            Dim sql As StringBuilder = New StringBuilder(.SelectJoin)
            With sql
                .Append(" INNER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryId = ")
                .Append(bq.GetAliasedColumn("MajorCategoryId"))
            End With
            .SelectJoin = sql.ToString()
        End With

        Return bq
    End Function

    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()

        ' Load all associated objects
        LoadTaxes()
        LoadMinorCategories(False)
    End Sub

    ''' <summary>
    ''' Reuses or creates the dictionary, so previously loaded taxes are cleared even when no query
    ''' runs. The query runs only when both IDs are non-empty. Each returned row fills a new
    ''' MajorCategoryTax, which is added under its Number.
    ''' </summary>
    Public Sub LoadTaxes()
        If Me.m_Taxes Is Nothing Then
            Me.m_Taxes = New DataObjectDictionary(Of Integer, MajorCategoryTax)()
        Else
            Me.m_Taxes.Clear(True)
        End If

        If Me.TaxTierID <> Guid.Empty AndAlso Me.MajorCategoryID <> Guid.Empty Then
            Dim sql As String = String.Empty
            Dim params As List(Of SqlParameter) = New List(Of SqlParameter)

            ' A blank template object supplies the tax query. The two WHERE clauses restrict it to
            ' this tier and category, with the values passed as SQL parameters.
            Dim moTemplate As MajorCategoryTax = New MajorCategoryTax()
            With moTemplate.QueryBuilder
                .AppendWhere(.GetQualifiedColumn("TaxTierId") & " = @TaxTierID")
                .AppendWhere(.GetQualifiedColumn("MajorCategoryId") & " = @MajorCategoryID")
            End With

            params.Add(New SqlParameter("@TaxTierID", Me.TaxTierID))
            params.Add(New SqlParameter("@MajorCategoryID", Me.MajorCategoryID))

            sql = moTemplate.QueryBuilder.GetSelectQuery

            Using menuTable As DataTable = Me.Connection.ExecuteDataTable(sql, params.ToArray)
                For Each mrow As DataRow In menuTable.Rows
                    Dim moCatTax As MajorCategoryTax = New MajorCategoryTax()
                    moCatTax.Fill(mrow)
                    Me.m_Taxes.Add(moCatTax.Number, moCatTax)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Mirrors LoadTaxes for minor categories. When LoadAssociatedObjects is True, each category
    ''' also loads its own children before it is added under its CategoryNumber.
    ''' </summary>
    Public Sub LoadMinorCategories(Optional ByVal LoadAssociatedObjects As Boolean = False)
        If Me.m_MinorCategories Is Nothing Then
            Me.m_MinorCategories = New DataObjectDictionary(Of Integer, TaxTierMinorCategory)()
        Else
            Me.m_MinorCategories.Clear(True)
        End If

        If Me.TaxTierID <> Guid.Empty AndAlso Me.MajorCategoryID <> Guid.Empty Then
            Dim sql As String = String.Empty
            Dim moTemplate As TaxTierMinorCategory = New TaxTierMinorCategory()
            Dim params As List(Of SqlParameter) = New List(Of SqlParameter)

            With moTemplate.QueryBuilder
                .AppendWhere(.GetQualifiedColumn("TaxTierId") & " = @TaxTierID")
                ' This filter names the alias mi directly, so it depends on the minor-category
                ' query joining a table under that alias that has a MajorCategoryId column.
                .AppendWhere("mi.MajorCategoryId = @MajorCategoryID")
            End With

            params.Add(New SqlParameter("@TaxTierID", Me.TaxTierID))
            params.Add(New SqlParameter("@MajorCategoryID", Me.MajorCategoryID))

            sql = moTemplate.QueryBuilder.GetSelectQuery

            Using menuTable As DataTable = Connection.ExecuteDataTable(sql, params.ToArray)
                For Each mrow As DataRow In menuTable.Rows
                    Dim moCat As TaxTierMinorCategory = New TaxTierMinorCategory()
                    moCat.Fill(mrow)

                    If LoadAssociatedObjects Then moCat.LoadAssociatedObjects()

                    Me.m_MinorCategories.Add(moCat.CategoryNumber, moCat)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The base save runs first, then the minor categories, then the taxes.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        SaveMinorCategories()
        SaveMajorCategories()
    End Sub

    ''' <summary>
    ''' A collection that is still Nothing was never read or loaded, so nothing is saved and no load
    ''' is forced. The tier ID is passed as the parent ID.
    ''' </summary>
    Public Sub SaveMinorCategories()
        If m_MinorCategories IsNot Nothing Then
            m_MinorCategories.Save(m_TaxTierID, False)
        End If
    End Sub

    ''' <summary>
    ''' Saves m_Taxes under the same rule: it is skipped while it was never loaded, and the tier ID
    ''' is the parent.
    ''' </summary>
    Public Sub SaveMajorCategories()
        If m_Taxes IsNot Nothing Then
            m_Taxes.Save(m_TaxTierID, False)
        End If
    End Sub
#End Region

#Region "Base Object Overrides"
    ''' <summary>
    ''' PadLeft on an empty string yields Indent spaces; for example, Indent 2 gives two spaces.
    ''' Child dumps are indented four more. Reading Taxes and MinorCategories here can trigger
    ''' database loads.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As StringBuilder = New StringBuilder()
        Dim strIndent As String = String.Empty

        If Indent > 0 Then
            strIndent = strIndent.PadLeft(Indent)
        End If

        sb.Append(MyBase.DumpObject(Indent))
        sb.AppendLine(strIndent & "Tax Tier ID:" & Me.TaxTierID.ToString())
        sb.AppendLine(strIndent & "Major Category ID:" & Me.MajorCategoryID.ToString())
        sb.AppendLine(strIndent & "Major Category Number:" & Me.CategoryNumber.ToString())
        sb.AppendLine(strIndent & "SalesButtonItemType:" & Me.SalesButtonItemType.ToString())
        sb.Append(Me.Taxes.Dump("Taxes:", Indent + 4))
        sb.Append(Me.MinorCategories.Dump("Minor Categories:", Indent + 4))

        Return sb.ToString()
    End Function
#End Region
End Class
