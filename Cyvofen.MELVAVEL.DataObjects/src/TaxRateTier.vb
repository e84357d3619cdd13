Imports TorreTo.Data
Imports Cyvofen.MELVAVEL
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Represents a <see cref="TaxRate">Tax Rate</see> Tier.
''' </summary>
''' <remarks>A tier is a grouping of a specific type of short list.</remarks>
Public Class TaxRateTier
    Inherits Tier(Of TaxRate)

#Region "Private - Constants"

    ''' <summary>
    ''' Defines a constant for the number of default rates
    ''' </summary>
    Public Const TaxRateCount As Integer = 4

#End Region

#Region "Private - Static"

    ''' <summary>
    ''' A singleton instance of the Query Builder
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region

#Region "Properties"

    ''' <summary>
    ''' Wrapper for the internal object collection
    ''' </summary>
    <Browsable(True), Category("Default"), _
    Description("Wrapper for the internal object collection")> _
    Public ReadOnly Property TaxRates() As DataObjectList(Of TaxRate)
        Get
            Return MyBase.Objects
        End Get
    End Property

#End Region 'Properties

#Region "Constructors"

    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Creates a named <see cref="TaxRateTier">Tax Rate</see>
    ''' </summary>
    ''' <param name="taxRateTierName">The name to assign</param>
    Public Sub New(ByVal taxRateTierName As String)
        MyBase.New(taxRateTierName)
    End Sub


    ''' <summary>
    ''' Creates a Tax Rate Tier with the given ID
    ''' </summary>
    ''' <param name="taxRateTierID">The ID to assign</param>
    Public Sub New(ByVal taxRateTierID As Guid)
        MyBase.New(taxRateTierID)
    End Sub

    ''' <summary>
    ''' Creates a copy of the source tax Tier
    ''' </summary>
    ''' <param name="sourceTier">The <see cref="TaxRateTier">Tax Rate Tier</see> to replicate</param>
    ''' <remarks>This is a deep copy: Tax Rate objects are also replicated</remarks>
    Public Sub New(ByVal sourceTier As TaxRateTier)
        ' Copy runs after the implicit base constructor and replicates each tax rate as a new
        ' object.
        Copy(sourceTier)
    End Sub

    ''' <summary>
    ''' Used to create an instance of a default tier from a system configuration
    ''' </summary>
    ''' <param name="ThisConceptID">Required to associate the default tier to a concept during this key operation</param>
    ''' <param name="tierRateName"></param>
    ''' <param name="createDefaultTaxRates"></param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal thisConceptID As Guid, ByVal tierRateName As String, ByVal createDefaultTaxRates As Boolean)
        ' The named constructor runs first. The concept is assigned next, and the four default
        ' rates are added last only when asked for.
        MyClass.New(tierRateName)
        conceptID = thisConceptID

        If createDefaultTaxRates Then
            CreateDefaults()
        End If

    End Sub

#End Region

#Region "Methods"


    ''' <summary>
    ''' Creates a copy of the source tax Tier and associates it to a concept
    ''' </summary>
    ''' <param name="thisConceptID">The concept ID to associate the copy to.</param>
    Friend Sub New(ByVal thisConceptID As Guid, ByVal sourceTier As TaxRateTier)
        ' The concept is assigned after Copy, so it overrides anything Copy put in conceptID.
        Copy(sourceTier)
        conceptID = thisConceptID
    End Sub

    ''' <summary>
    ''' Appends Tax Rate 1 to Tax Rate 4, numbered 1 to 4, to the rates already present. Nothing
    ''' is cleared, so calling it twice leaves eight rates.
    ''' </summary>
    Public Sub CreateDefaults()

        Dim taxName As String = String.Empty
        For c As Integer = 1 To 4
            taxName = "Tax Rate " & c.ToString()
            TaxRates.Add(New TaxRate(taxName, c))
        Next

    End Sub

    ''' <summary>
    ''' Copies all attributes from the SourceTier to this instance of the <see cref="TaxRateTier">TaxRateTier</see>
    ''' </summary>
    ''' <param name="sourceTier">The <see cref="TaxRateTier">TaxRateTier</see> to replicate</param>
    ''' <remarks>This is a deep copy in that all internal tax rates are created anew and added to this tax rate tier</remarks>
    Public Overloads Sub Copy(ByVal sourceTier As TaxRateTier, _
                              Optional ByVal CopyAll As Boolean = True)

        ' The base copy runs first for the tier's own properties. The rates are replicated
        ' only when CopyAll is True.
        MyBase.Copy(sourceTier, CopyAll)

        'Do we have a source?
        If sourceTier IsNot Nothing Then

            With sourceTier

            End With

            'Do we need to replicate the attached taxrates?
            If CopyAll Then

                'yes...
                CopyAssociatedObjects(sourceTier)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Duplicates all attached objects in this source tax rate tier
    ''' </summary>
    ''' <param name="sourceTier">The source <see cref="Cyvofen.MELVAVEL.DataObjects.TaxRateTier">tax tier</see> to replicate</param>
    Public Sub CopyAssociatedObjects(ByVal sourceTier As TaxRateTier)

        'Make sure the SourceTier has been specified 
        If sourceTier IsNot Nothing Then

            'Ok.. replicate the Tax Rates
            CopyTaxRates(sourceTier)

        End If

    End Sub

    ''' <summary>
    ''' Copies all attached <see cref="TaxRate">tax rate</see> objects
    ''' </summary>
    ''' <param name="sourceTier">The source Tax Rate Tier to replicate Tax Rates from.</param>
    ''' <remarks>Removes all existing Tax Rates from this tier, then adds a copy of each source Tax Rate</remarks>
    Public Sub CopyTaxRates(ByVal sourceTier As TaxRateTier)

        'Make sure we have a valid source
        If sourceTier IsNot Nothing Then

            'Looks OK... Check out the source tier
            With sourceTier

                'Clear the current tax rates
                TaxRates.Clear(True)

                ' Each rate becomes a new TaxRate, so the two tiers never share rate objects.
                Dim tr As TaxRate
                For Each tr In .TaxRates

                    'Replicate a new object
                    TaxRates.Add(New TaxRate(tr))

                Next

            End With

        End If

    End Sub


#Region "Querybuilder"

    ''' <summary>
    ''' Built once and shared by all TaxRateTier instances.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get

            'Was the Query Builder constructed
            If m_QueryBuilder Is Nothing Then

                'No... Setup the QueryBuilder
                m_QueryBuilder = CreatePrivateQueryBuilder()

            End If

            'Return the Query Builder
            Return m_QueryBuilder

        End Get
    End Property


    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        'setup a querybuilder on top of the base class
        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)
        With qb
            .Table = "MELVAVEL.TaxRateTiers"


            ' TaxRateTierId is the Guid primary key, mapped onto the ID property.
            .Schema.Rows.Add("TaxRateTierId", "ID", ColumnFlags.PrimaryKey Or ColumnFlags.GuidId)
            .Schema.Rows.Add("TaxRateTierName", "Name")
            .Schema.Rows.Add("TaxRateTierDescription", "Description")
        End With

        Return qb

    End Function

#End Region 'Querybuilder


    Public Overrides Sub LoadAssociatedObjects()

        MyBase.LoadAssociatedObjects()

    End Sub

    ''' <summary>
    ''' Loads the object collection with Tax Rates associated with the Tax RateTier
    ''' </summary>
    Protected Overrides Sub LoadObjectCollection()

        LoadTaxRates()

    End Sub

    ''' <summary>
    ''' Rebuilds the tax rate list from the database. The list is emptied first, so a tier with
    ''' an empty ID ends with no rates rather than stale ones.
    ''' </summary>
    Public Sub LoadTaxRates()

        'Have we been here before?
        If m_Objects Is Nothing Then

            'No... Initialize the object collection
            m_Objects = New DataObjectList(Of TaxRate)()

        Else

            'Yes/... Clear the collection - w/o cascade delete
            m_Objects.Clear(True)

        End If

        If Me.ID <> Guid.Empty Then

            'Initialize the function level variables
            Dim sql As String = String.Empty

            'Wrap the TaxRate properties in a lightweight 
            'instance of the TaxRate to access the querybuilder
            Dim tr As New TaxRate()
            ' A blank TaxRate is created only to reach its query builder, which targets the
            ' rates table.
            With tr.QueryBuilder

                'Setup the parameters
                Dim taxRateTierId As SqlParameter = Nothing

                'Configure the WHERE and Parameters for the Query
                .AppendWhere(.GetQualifiedColumn("TaxRateTierId") & " = @TaxRateTierID")
                ' Rates come back in TaxRateNumber order, matching the 1 to 4 numbering
                ' CreateDefaults uses.
                .AppendOrderBy("TaxRateNumber")
                taxRateTierId = New SqlParameter("@TaxRateTierID", Me.ID)

                'Get the query string
                sql = .GetSelectQuery()

                Using dt As DataTable = Me.Connection.ExecuteDataTable(sql, taxRateTierId)

                    For Each dr As DataRow In dt.Rows
                        Dim t As New TaxRate()
                        t.Fill(dr)
                        TaxRates.Add(t)
                    Next dr

                End Using

            End With

        End If

    End Sub

    ''' <summary>
    ''' Loads the sites whose TaxRateTierId column holds this tier's ID, ordered by site number.
    ''' The list is cleared first, without cascade delete.
    ''' </summary>
    Public Overrides Sub LoadSites()

        'Have we been here before?
        If m_Sites Is Nothing Then

            'No... Initialize the object collection
            m_Sites = New NamedTimestampedObjectList(Of Site)()

        Else

            'Yes/... Clear the collection - w/o cascade delete
            m_Sites.Clear(True)

        End If

        ' With an empty ID no query is sent and the list stays empty.
        If Me.ID <> Guid.Empty Then

            'Initialize the function level variables
            Dim sql As String = String.Empty

            'Wrap the Site properties in a lightweight 
            'instance of the Site to access the querybuilder
            Dim ns As New Site()
            With ns.QueryBuilder

                'Setup the parameters
                Dim taxRateTierId As SqlParameter = Nothing

                'Configure the WHERE and Parameters for the Query
                .AppendWhere(.GetQualifiedColumn("TaxRateTierId") & " = @TaxRateTierID")
                .AppendOrderBy("SiteNumber")
                ' The ID is passed as a SQL parameter rather than concatenated into the query.
                taxRateTierId = New SqlParameter("@TaxRateTierID", Me.ID)

                'Get the query string
                sql = .GetSelectQuery()

                Using dt As DataTable = Me.Connection.ExecuteDataTable(sql, taxRateTierId)

                    For Each dr As DataRow In dt.Rows
                        Dim s As New Site()
                        s.Fill(dr)
                        m_Sites.Add(s)

                    Next dr

                End Using

            End With

        End If

    End Sub

    Public Overrides Sub SaveAssociatedObjects()

        MyBase.SaveAssociatedObjects()

    End Sub

    ''' <summary>
    ''' Saves only the tax rate collection, through the base collection save.
    ''' </summary>
    Public Sub SaveTaxRates()
        MyBase.SaveObjectCollection()
    End Sub

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo

        Dim query As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        Dim shiftQueries As New QueryInfo
        ' The rates delete comes ahead of the base tier delete, so the tier's rate rows are
        ' removed before the tier row. The parameter name carries the same suffix that is
        ' given to the base query.
        shiftQueries.Queries.Add("DELETE FROM [MELVAVEL.TaxRateTiers.TaxRates] WHERE TaxRateTierId = @TaxRateTierId" & ParameterSuffix)
        shiftQueries.Append(query)

        Return shiftQueries

    End Function

    ''' <summary>
    ''' Clearing the site reference after a delete makes LoadSites start from a new list next
    ''' time.
    ''' </summary>
    Public Overrides Sub OnDeleted()

        'Let the base class do what it wants
        MyBase.OnDeleted()

        'Release what's associated
        m_Sites = Nothing

    End Sub

#End Region

End Class
