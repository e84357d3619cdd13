Imports TorreTo.Data
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' A minor category's set of taxes belonging to a tier.
''' </summary>
Public Class TaxTierMinorCategory
    Inherits TimestampedObject

    ''' <summary>
    ''' Guid fields start as Guid.Empty. LoadTaxes runs no query while either ID is still empty.
    ''' </summary>
    Private m_TaxTierID As New Guid
    Private m_MinorCategoryID As New Guid
    Private m_CategoryNumber As Int32 = 0
    Private m_UseDryAreaTaxRules As Boolean = False
    Private m_SalesButtonItemType As Int32
#Region "    Properties"
    ''' <summary>
    ''' Gets or sets the Guid of the tax tier this setting applies to.
    ''' </summary>
    <Browsable(True), Category("Default"),
    Description("ID of the Tax Tier that this setting applies to"),
    DataObjectListParentId()> _
    Public Property TaxTierID() As Guid
        Get
            Return m_TaxTierID
        End Get
        Set(ByVal Value As Guid)
            m_TaxTierID = Value
        End Set
    End Property

    <Browsable(True), Category("Default"),
    Description("ID of the major category that this Tax applies to")> _
    Public Property MinorCategoryID() As Guid
        Get
            Return m_MinorCategoryID
        End Get
        Set(ByVal Value As Guid)
            m_MinorCategoryID = Value
        End Set
    End Property

    ''' <summary>
    ''' Get or set the CategoryNumber of the minor category
    ''' </summary>
    <Browsable(True),
     Category("Default"),
     Description("Category Number")> _
    Public Property CategoryNumber() As Int32
        Get
            Return m_CategoryNumber
        End Get
        Set(ByVal Value As Int32)
            m_CategoryNumber = Value
        End Set
    End Property


    <Browsable(True), Category("Default"),
      Description("Description")> _
      Public Property UseDryAreaTaxRules() As Boolean
        Get
            Return m_UseDryAreaTaxRules
        End Get
        Set(ByVal Value As Boolean)
            m_UseDryAreaTaxRules = Value
        End Set
    End Property


    ''' <summary>
    ''' Stays Nothing until Taxes is first read or LoadTaxes runs. While it is Nothing,
    ''' SaveMinorCategoryTaxes writes nothing.
    ''' </summary>
    Private m_Taxes As DataObjectDictionary(Of Integer, MinorCategoryTax) = Nothing
    ''' <summary>
    ''' Gets or sets the sales button item type.
    ''' </summary>
    <Browsable(True), Category("Default"), _
     Description("m_SalesButtonItemType")> _
    Public Property SalesButtonItemType() As Int32
        Get
            Return m_SalesButtonItemType
        End Get
        Set(ByVal Value As Int32)
            m_SalesButtonItemType = Value
        End Set
    End Property

    ''' <summary>
    ''' Get the Taxes collection
    ''' </summary>
    Public ReadOnly Property Taxes() As DataObjectDictionary(Of Integer, MinorCategoryTax)
        Get
            ' The first read loads the taxes from the database, so it needs TaxTierID and
            ' MinorCategoryID set beforehand. Otherwise the collection comes back empty and
            ' stays cached.
            If m_Taxes Is Nothing Then
                LoadTaxes()
            End If
            Return m_Taxes
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Initializes a new instance of the minor Category tax class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Initializes a new instance based on a Minor Category.
    ''' </summary>
    ''' <param name="SourceMinorCategory">Source Minor Category.</param>
    Public Sub New(ByVal SourceMinorCategory As MinorCategory)
        MyBase.New()
        With SourceMinorCategory
            MinorCategoryID = .ID
            CategoryNumber = .Number
        End With
    End Sub

    Public Sub New(ByVal SourceMinorCategory As MinorCategory, ByVal MySalesButtonItemType As Int32)
        ' Call the other constructor to set up the minor category fields
        Me.New(SourceMinorCategory)
        m_SalesButtonItemType = MySalesButtonItemType
    End Sub
    ''' <summary>
    ''' Initializes a new instance of the MinorCategoryTax class based on another MinorCategoryTax object.
    ''' </summary>
    ''' <param name="SourceCategory">The source MinorCategoryTax to use when populating the new instance.</param>
    Public Sub New(ByVal SourceCategory As TaxTierMinorCategory)
        MyBase.New()
        Copy(SourceCategory)
    End Sub

    ''' <summary>
    ''' Copies the contents of a MinorCategoryTax object into this instance.
    ''' </summary>
    ''' <param name="SourceCategory">The source MinorCategoryTax to use when populating this instance.</param>
    ''' <param name="CopyAll">True to make copies of all related objects, False to
    ''' populate this instance with references to the same related objects as the source.</param>
    ''' <remarks>This method disconnects this instance from the database.</remarks>
    Public Overloads Sub Copy(ByVal SourceCategory As TaxTierMinorCategory, _
      Optional ByVal CopyAll As Boolean = True)
        ' The base copy runs before this class's own fields are copied.
        MyBase.Copy(SourceCategory, CopyAll)
        If SourceCategory IsNot Nothing Then
            With SourceCategory
                m_MinorCategoryID = .m_MinorCategoryID
                CategoryNumber = .CategoryNumber
                m_SalesButtonItemType = .SalesButtonItemType
            End With

            ' When CopyAll is False, no taxes are copied. Reading Taxes later loads them using
            ' this instance's own IDs.
            If CopyAll Then
                CopyAssociatedObjects(SourceCategory)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the contents of other Categorys collections into this instance's collections.
    ''' </summary>
    ''' <param name="SourceCategory">The source MinorCategoryTax from which to copy objects.</param>
    ''' <remarks>
    ''' This method disconnects this instance from the database.
    ''' </remarks>
    Public Sub CopyAssociatedObjects(ByVal SourceCategory As TaxTierMinorCategory)
        If SourceCategory IsNot Nothing Then
            CopyTaxTierMinorCategory(SourceCategory)
        End If
    End Sub

    Public Sub CopyTaxTierMinorCategory(ByVal SourceCategory As TaxTierMinorCategory)
        If SourceCategory IsNot Nothing Then
            ' Reading SourceCategory.Taxes may load the source's taxes from the database. Each
            ' entry gets a new MinorCategoryTax built from the source tax, keyed by its Number
            ' as LoadTaxes does.
            Taxes.Clear(True)
            For Each d As Integer In SourceCategory.Taxes.Keys
                Taxes.Add(SourceCategory.Taxes(d).Number, New MinorCategoryTax(SourceCategory.Taxes(d)))
            Next

        End If
    End Sub

    ''' <summary>
    ''' Creates a base query builder for loading and saving TaxTierMinorCategory instances.
    ''' </summary>
    ''' <returns>A new QueryBuilder object that can be used
    ''' for populating TaxTierMinorCategory instances or saving
    ''' their values to the database.</returns>
    ''' <remarks>This method is not meant to be called using
    ''' an instance of TaxTierMinorCategory, but is called implicitly.</remarks>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    ''' <summary>
    ''' Shared by every instance and built once, on first use.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim NewBuilder As QueryBuilder

        NewBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)
        With NewBuilder
            .Table = "MELVAVEL.TaxTiers.MinorCategories"
            ' TaxTierId and MinorCategoryId together form the key of a row.
            .Schema.Rows.Add("TaxTierId", "TaxTierID", ColumnFlags.PrimaryKey Or ColumnFlags.AutoIncrement)
            .Schema.Rows.Add("MinorCategoryId", "MinorCategoryID", ColumnFlags.PrimaryKey Or ColumnFlags.AutoIncrement)
            ' On select, CategoryNumber comes from the joined minor category (alias mi) and
            ' not from this table. This table's column is only written on insert.
            .Schema.Rows.Add("mi.MinorCategoryNumber AS 'CategoryNumber'", "CategoryNumber", ColumnFlags.SelectOnly)
            .Schema.Rows.Add("CategoryNumber", "CategoryNumber", ColumnFlags.InsertOnly)
            .Schema.Rows.Add("SalesButtonItemType", "SalesButtonItemType")

            Dim joinClause As New StringBuilder(.SelectJoin)

            ' Inner join, so a row whose minor category is missing from MELVAVEL.MinorCategories is
            ' never loaded. The alias mi must match the select column above.
            joinClause.Append(" INNER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryId = ")
            joinClause.Append(NewBuilder.GetAliasedColumn("MinorCategoryId"))

            .SelectJoin = joinClause.ToString

        End With
        Return NewBuilder

    End Function


    ''' <summary>
    ''' Loads the subordinate objects.
    ''' </summary>
    ''' <remarks>This method is called when the tax tier minor category object is loaded from the
    ''' database.</remarks>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()

        LoadTaxes()
    End Sub

    Public Sub LoadTaxes()

        If m_Taxes Is Nothing Then
            m_Taxes = New DataObjectDictionary(Of Integer, MinorCategoryTax)
        Else
            ' An existing collection is cleared and reused, so any reference already handed
            ' out by Taxes sees the reload.
            m_Taxes.Clear(True)
        End If

        ' If either ID is empty, the collection is left empty and no query runs.
        If TaxTierID <> Guid.Empty AndAlso MinorCategoryID <> Guid.Empty Then

            Dim sSqlQuery As String = String.Empty
            Dim Parameters As New List(Of SqlParameter)
            ' This instance is used only for its query builder, to build the filtered select.
            Dim X As New MinorCategoryTax
            With X.QueryBuilder
                .AppendWhere(.GetQualifiedColumn("TaxTierId") & " = @TaxTierID")
                .AppendWhere(.GetQualifiedColumn("MinorCategoryId") & " = @MinorCategoryID")
                Parameters.Add(New SqlParameter("@TaxTierID", TaxTierID))
                Parameters.Add(New SqlParameter("@MinorCategoryID", MinorCategoryID))
                sSqlQuery = .GetSelectQuery
            End With
            Using TaxDataTable As DataTable = Connection.ExecuteDataTable(sSqlQuery, Parameters.ToArray)
                For Each DBrow As DataRow In TaxDataTable.Rows
                    Dim tax As MinorCategoryTax = New MinorCategoryTax
                    tax.Fill(DBrow)
                    ' Taxes are keyed by Number, so the key matches how
                    ' CopyTaxTierMinorCategory adds them.
                    m_Taxes.Add(tax.Number, tax)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Save associated objects.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        SaveMinorCategoryTaxes()
    End Sub
    ''' <summary>
    ''' Save tax tier Minor Category object.
    ''' </summary>
    Public Sub SaveMinorCategoryTaxes()

        ' Taxes that were never loaded are not saved.
        If m_Taxes IsNot Nothing Then
            m_Taxes.Save(m_TaxTierID, False)
        End If

    End Sub

    ''' <summary>
    ''' Writes the base dump and this object's fields, then the taxes indented four more spaces.
    ''' Reading Taxes here may load them from the database.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New StringBuilder
        Dim Prefix As String = String.Empty

        ' PadLeft on an empty string gives Indent spaces. For example, Indent 4 gives a
        ' four-space prefix.
        If Indent > 0 Then
            Prefix = Prefix.PadLeft(Indent)
        End If
        ' Display the object itself.
        sb.Append(MyBase.DumpObject(Indent))
        sb.AppendLine(Prefix & "Tax Tier ID:" & Me.TaxTierID.ToString)
        sb.AppendLine(Prefix & "Minor Category ID:" & Me.MinorCategoryID.ToString)
        sb.AppendLine(Prefix & "Minor Category Number:" & Me.CategoryNumber.ToString)
        sb.AppendLine(Prefix & "SalesButtonItemType:" & Me.SalesButtonItemType.ToString)
        ' item objects. 
        sb.Append(Taxes.Dump("Taxes:", Indent + 4))


        Return sb.ToString
    End Function
End Class
