Imports TorreTo.Data
Imports Cyvofen.MELVAVEL
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Represent a Tax Rate
''' </summary>
Public Class TaxRate
    Inherits NamedTimestampedObject

#Region "Members"

    ''' <summary>
    ''' Tax-rate fields. Every constructor resets them to 0, 0 and Guid.Empty before applying
    ''' any arguments.
    ''' </summary>
    Private m_TaxRateNumber As Integer
    Private m_TaxRateValue As Decimal
    Private m_TaxRateTierID As Guid

#End Region 'Members

#Region "Private - Static"

    ''' <summary>
    ''' Provides a singleton instance of the <see cref="TaxRate">TaxRate's</see> querybuilder
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region

#Region "Properties"

    ''' <summary>
    ''' The tax rate number associated with a specific tax rate
    ''' </summary>
    <Description("Tax Rate Number")> _
    <Browsable(True)> _
    <Category("Default")> _
    Public Property TaxRateNumber() As Integer
        Get

            Return m_TaxRateNumber

        End Get
        Set(ByVal value As Integer)

            m_TaxRateNumber = value

        End Set
    End Property

    ''' <summary>
    ''' The value assoicated with the tax rate
    ''' </summary>
    ''' <value>Default value is 0.0</value>
    <Description("The value associated with tax rate")> _
    <Browsable(True)> _
    <Category("Default")> _
    Public Property TaxRateValue() As Decimal
        Get
            Return m_TaxRateValue
        End Get
        Set(ByVal value As Decimal)
            m_TaxRateValue = value
        End Set
    End Property

    ''' <summary>
    ''' ID of the <see cref="TaxRateTier">Tax Rate Tier</see> that this <see cref="TaxRate">Tax Rate</see> will belong to.
    ''' </summary>
    <Description("ID of the Tax Rate Tier that owns this tax rate")> _
    <Browsable(True), _
     Category("Default"), _
     DataObjectListParentId()> _
    Public Property TaxRateTierID() As Guid
        Get
            ' Maps to the TaxRateTierId column, which TaxRateTier.LoadTaxRates filters on.
            Return m_TaxRateTierID
        End Get
        Set(ByVal value As Guid)
            m_TaxRateTierID = value
        End Set
    End Property

#End Region 'Attributes

#Region "Constructors"

    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()

        MyBase.New()

        m_TaxRateNumber = 0
        ' 0.0 is a Double literal; it is converted to Decimal zero here.
        m_TaxRateValue = 0.0
        m_TaxRateTierID = Guid.Empty

    End Sub

    ''' <summary>
    ''' Creates a new <see cref="TaxRate">Tax Rate</see> with the given ID
    ''' </summary>
    ''' <param name="uniqueID">The UniqueID to assign to the object</param>
    Public Sub New(ByVal uniqueID As Guid)

        MyBase.New(uniqueID)

        m_TaxRateNumber = 0
        m_TaxRateValue = 0.0
        m_TaxRateTierID = Guid.Empty

    End Sub

    ''' <summary>
    ''' Creates a new, named <see cref="TaxRate">Tax Rate</see>
    ''' </summary>
    ''' <param name="taxRateName">The name of the TaxRate to assign to the object</param>
    Public Sub New(ByVal taxRateName As String)

        MyBase.New(taxRateName)

        m_TaxRateNumber = 0
        m_TaxRateValue = 0.0
        m_TaxRateTierID = Guid.Empty

    End Sub

    ''' <summary>
    ''' Creates a named with tax rate <see cref="TaxRate">Tax Rate</see>
    ''' </summary>
    ''' <param name="taxRateName">The name to assign</param>
    ''' <param name="newTaxRateNumber">The tax rate number to assign</param>
    ''' <remarks>Name and Number properties are initialized.</remarks>
    Public Sub New(ByVal taxRateName As String, ByVal newTaxRateNumber As Integer)

        MyBase.New(taxRateName)

        m_TaxRateNumber = 0
        m_TaxRateValue = 0.0
        m_TaxRateTierID = Guid.Empty

        ' The number is set only after the fields are reset, so the reset cannot overwrite it.
        TaxRateNumber = newTaxRateNumber

    End Sub

    ''' <summary>
    ''' Creates a named with tax rate <see cref="TaxRate">Tax Rate</see>
    ''' </summary>
    ''' <param name="taxRateName">The name to assign</param>
    ''' <param name="newTaxRateNumber">The Tax rate number to assign</param>
    ''' <remarks>Name and Number properties are initialized.</remarks>
    Public Sub New(ByVal taxRateName As String, ByVal newTaxRateNumber As Integer, ByVal newTaxRateValue As Decimal)

        MyBase.New(taxRateName)

        m_TaxRateNumber = 0
        m_TaxRateValue = 0.0
        m_TaxRateTierID = Guid.Empty

        TaxRateNumber = newTaxRateNumber
        TaxRateValue = newTaxRateValue

    End Sub

    ''' <summary>
    ''' Clones the passed <see cref="TaxRate">Tax Rate</see>
    ''' </summary>
    ''' <param name="sourceRate">The source <see cref="TaxRate">Tax Rate</see> to replicate</param>
    Public Sub New(ByVal sourceRate As TaxRate)

        ' No base constructor is called explicitly, so the parameterless one runs before these
        ' resets. Copy runs last, so the source values win.
        m_TaxRateNumber = 0
        m_TaxRateValue = 0.0
        m_TaxRateTierID = Guid.Empty

        Copy(sourceRate)

    End Sub

#End Region

#Region "Methods"

    Public Overloads Sub Copy(ByVal sourceTaxRate As TaxRate, Optional ByVal copyAll As Boolean = True)

        ' Inherited properties are copied first through the three-argument Copy. The
        ' tax-specific values follow only when a source is given.
        Copy(sourceTaxRate, copyAll, True)

        'Did we get a source to copy from
        If sourceTaxRate IsNot Nothing Then

            With sourceTaxRate

                'Copy specific properties
                TaxRateNumber = .TaxRateNumber
                ' TaxRateValue is a Decimal, so the rate is copied without rounding.
                TaxRateValue = .TaxRateValue

            End With

        End If

    End Sub


#End Region

#Region "Querybuilder"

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

            ' The table name contains dots, so raw SQL that names it needs square brackets, as
            ' the tier delete query does.
            .Table = "MELVAVEL.TaxRateTiers.TaxRates"


            ' Column names map to property names. TaxRateTierId is the column that the tier's
            ' load and delete queries match on.
            .Schema.Rows.Add("TaxRateId", "ID", ColumnFlags.PrimaryKey Or ColumnFlags.GuidId)
            .Schema.Rows.Add("TaxRateTierId", "TaxRateTierID")
            .Schema.Rows.Add("TaxRateName", "Name")
            .Schema.Rows.Add("TaxRateDescription", "Description")
            .Schema.Rows.Add("TaxRateNumber", "TaxRateNumber")
            .Schema.Rows.Add("TaxRateValue", "TaxRateValue")

        End With

        Return qb

    End Function

#End Region


End Class
