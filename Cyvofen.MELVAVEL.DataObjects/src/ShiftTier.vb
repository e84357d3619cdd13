Imports Cyvofen.MELVAVEL
Imports TorreTo.Data
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Text
Imports TorreTo.Data.Connectivity


''' <summary>
''' Represents a <see cref="ShiftLevel">ShiftLevel</see> Tier
''' </summary>
Public Class ShiftTier
    Inherits Tier(Of ShiftLevel)

#Region "Private - Constants"

    ''' <summary>
    ''' Number of shift levels a default tier gets, and the length GetPriceLevels pads to.
    ''' CreateDefaults and GetPriceLevels loop to the literal 8, so a new count has to be made
    ''' there as well.
    ''' </summary>
    Public Const ShiftLevelCount As Integer = 8

#End Region 'Constants

#Region "Private - Static"

    ''' <summary>
    ''' One query builder shared by every ShiftTier; it is created on the first read of
    ''' BaseQueryBuilder and reused after that.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region

#Region "Properties"

    ''' <summary>
    ''' Wrapper for the ShiftLevels object collection
    ''' </summary>
    <Description("Collection of Shift Levels")> _
    <Browsable(True), Category("Default")> _
    Public ReadOnly Property Shifts() As DataObjectList(Of ShiftLevel)
        Get
            Return MyBase.Objects
        End Get
    End Property

#End Region 'Properties

#Region "Constructors"

    ''' <summary>
    ''' Creates a new <see cref="ShiftTier">ShiftTier</see>
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a new, named <see cref="ShiftTier">ShiftTier</see>
    ''' </summary>
    Public Sub New(ByVal TierName As String)
        MyBase.New(TierName)
    End Sub

    Public Sub New(ByVal TierID As Guid)
        MyBase.New(TierID)
    End Sub

    ''' <summary>
    ''' Creates a copy of the SourceTier
    ''' </summary>
    ''' <param name="SourceTier">The <see cref="ShiftTier">ShiftTier</see> to replicate</param>
    Public Sub New(ByVal SourceTier As ShiftTier)
        Copy(SourceTier)
    End Sub

    ''' <summary>
    ''' Copies SourceTier and then assigns the concept, so the given concept ID replaces
    ''' whatever Copy left in conceptID.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptId As Guid, ByVal SourceTier As ShiftTier)
        Copy(SourceTier)
        conceptID = ThisConceptId
    End Sub

    ''' <summary>
    ''' Used to create an instance of a default tier from a system configuration
    ''' </summary>
    ''' <param name="ThisConceptID">Required to associate the default tier to a concept during this key operation</param>
    ''' <param name="TierName"></param>
    ''' <param name="CreateDefaultShifts"></param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal TierName As String, ByVal CreateDefaultShifts As Boolean)
        ' The named constructor runs first, so the name is set before the concept ID and any
        ' default shifts.
        MyClass.New(TierName)
        conceptID = ThisConceptID

        If CreateDefaultShifts Then
            CreateDefaults()
        End If

    End Sub

#End Region 'Constructors

#Region "Public - Methods"

    ''' <summary> 
    ''' Returns a list of Price Levels associated with each shift
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPriceLevels() As List(Of Integer)

        ' Returns one price number per shift in collection order, padded with 1 up to eight
        ' entries. Example: three shifts priced 2, 3, 2 give 2, 3, 2, 1, 1, 1, 1, 1. With
        ' eight or more shifts the padding loop does not run and every shift's price is
        ' returned.
        Dim buffer As New List(Of Integer)

        Dim shift As ShiftLevel
        For Each shift In Shifts
            buffer.Add(shift.PriceNumber)
        Next

        For c As Integer = buffer.Count + 1 To ShiftLevelCount
            buffer.Add(1)
        Next

        Return buffer

    End Function

    ''' <summary>
    ''' Appends Shift 1 to Shift 8, numbered 1 to 8, to the shifts already present. Nothing is
    ''' cleared first, so a second call doubles the list.
    ''' </summary>
    Public Sub CreateDefaults()

        Dim shiftName As String = String.Empty
        For c As Integer = 1 To ShiftLevelCount
            shiftName = "Shift " & c.ToString()
            Shifts.Add(New ShiftLevel(shiftName, c))
        Next

    End Sub

    ''' <summary>
    ''' Copies all attributes from the SourceTier to this instance of the <see cref="ShiftTier">ShiftTier</see>
    ''' </summary>
    ''' <param name="SourceTier">The <see cref="ShiftTier">ShiftTier</see> to replicate</param>
    ''' <remarks>This is a deep copy in that all internal ShiftLevels are created anew and added to this ShiftTier</remarks>
    Public Overloads Sub Copy(ByVal SourceTier As ShiftTier, _
                              Optional ByVal CopyAll As Boolean = True)

        'Copy the BaseTier proerties
        MyBase.Copy(SourceTier, CopyAll)

        If SourceTier IsNot Nothing Then

            'Determine if there is anyting more to do..
            With SourceTier

            End With

            ' With CopyAll False only the tier's own properties are copied and the current
            ' shifts are kept.
            If CopyAll Then

                CopyAssociated(SourceTier)

            End If

        End If

    End Sub

    Public Sub CopyAssociated(ByVal SourceTier As ShiftTier)

        If SourceTier IsNot Nothing Then

            CopyShiftLevels(SourceTier)

        End If

    End Sub

    Public Sub CopyShiftLevels(ByVal SourceTier As ShiftTier)

        If SourceTier IsNot Nothing Then

            With SourceTier

                ' As in the load methods, the True argument clears without cascade delete, so
                ' this step does not remove the existing levels' rows.
                Shifts.Clear(True)

                Dim s As ShiftLevel
                For Each s In .Shifts

                    ' Each level is copied into a new ShiftLevel, so later edits to this tier
                    ' do not change the source tier's levels.
                    Shifts.Add(New ShiftLevel(s))

                Next

            End With

        End If

    End Sub

#End Region 'Methods

#Region "Overridables"

#Region "Create Query"

    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get

            'Was the Query Builder constructed
            If m_QueryBuilder Is Nothing Then

                'No... Setup the QueryBuilder
                m_QueryBuilder = CreatePrivateQueryBuilder()

            End If

            Return m_QueryBuilder

        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        Dim q As New QueryBuilder(MyBase.BaseQueryBuilder)
        With q

            .Table = "MELVAVEL.ShiftTiers"


            ' ShiftTierId is the Guid primary key and maps onto the ID property.
            .Schema.Rows.Add("ShiftTierId", "ID", ColumnFlags.GuidId Or ColumnFlags.PrimaryKey)
            .Schema.Rows.Add("ShiftTierName", "Name")
            .Schema.Rows.Add("ShiftTierDescription", "Description")

        End With

        Return q

    End Function

#End Region 'Create Query

    Protected Overrides Sub LoadObjectCollection()

        LoadShiftLevels()

    End Sub

    Public Sub LoadShiftLevels()

        'Have we been here before?
        If m_Objects Is Nothing Then

            'No... Initialize the object collection
            m_Objects = New DataObjectList(Of ShiftLevel)()

        Else

            'Yes/... Clear the collection - w/o cascade delete
            m_Objects.Clear(True)

        End If

        ' A tier with an empty ID is not queried and keeps the empty collection.
        If Me.ID <> Guid.Empty Then

            'Initialize the function level variables
            Dim where As String = String.Empty

            'Wrap the ShiftLevels properties in a lightweight 
            'instance of the ShiftLevels to access the querybuilder
            Dim s As New ShiftLevel()
            ' The ShiftLevel instance is only used to borrow its query builder; it is never
            ' added to the collection.
            With s.QueryBuilder

                'Setup the parameters
                Dim shiftTierId As SqlParameter = Nothing

                'Configure the WHERE and Parameters for the Query
                .AppendWhere(.GetQualifiedColumn("ShiftTierId") & " = @ShiftTierID")
                ' Ordering by level number keeps Shifts, and so GetPriceLevels, in level
                ' order.
                .AppendOrderBy("ShiftLevelNumber")
                shiftTierId = New SqlParameter("@ShiftTierID", Me.ID)

                'Get the query string
                where = .GetSelectQuery()

                Using dt As DataTable = Me.Connection.ExecuteDataTable(where, shiftTierId)

                    For Each dr As DataRow In dt.Rows
                        Dim cl As New ShiftLevel()
                        cl.Fill(dr)
                        Shifts.Add(cl)
                    Next dr

                End Using

            End With

        End If

    End Sub

    Public Overrides Sub LoadAssociatedObjects()

        MyBase.LoadAssociatedObjects()

    End Sub

    ''' <summary>
    ''' Reloads the sites whose ShiftTierId column holds this tier's ID, in site number order.
    ''' The list is reset first, so a tier with an empty ID ends with an empty list.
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

        If Me.ID <> Guid.Empty Then

            'Initialize the function level variables
            Dim where As String = String.Empty

            'Wrap the Site properties in a lightweight 
            'instance of the Site to access the querybuilder
            Dim ns As New Site()
            With ns.QueryBuilder

                'Setup the parameters
                Dim shiftTierId As SqlParameter = Nothing

                'Configure the WHERE and Parameters for the Query
                .AppendWhere(.GetQualifiedColumn("ShiftTierId") & " = @ShiftTierID")
                .AppendOrderBy("SiteNumber")
                shiftTierId = New SqlParameter("@ShiftTierID", Me.ID)

                'Get the query string
                where = .GetSelectQuery()

                Using dt As DataTable = Me.Connection.ExecuteDataTable(where, shiftTierId)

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

    Public Sub SaveShiftLevels()
        MyBase.SaveObjectCollection()
    End Sub

    ''' <summary>
    ''' The shift-level delete is placed before the base tier delete, so the child rows go
    ''' first. The same ParameterSuffix is passed to the base, so both queries use the same
    ''' suffixed parameter name.
    ''' </summary>
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo

        Dim query As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        Dim shiftQueries As New QueryInfo
        shiftQueries.Queries.Add("DELETE FROM [MELVAVEL.ShiftTiers.ShiftLevels] WHERE ShiftTierId = @ShiftTierId" & ParameterSuffix)
        shiftQueries.Append(query)

        Return shiftQueries

    End Function

    ''' <summary>
    ''' Dropping the site list makes the next LoadSites build a fresh one instead of clearing an
    ''' old list.
    ''' </summary>
    Public Overrides Sub OnDeleted()

        'Let the base class do what it wants
        MyBase.OnDeleted()

        'Release what's associated
        m_Sites = Nothing

    End Sub

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        Dim NewLine As New StringBuilder()

        Dim indentSpaces As String = String.Empty
        If Indent > 0 Then

            indentSpaces = indentSpaces.PadLeft(Indent)

        End If

        NewLine.Append(MyBase.DumpObject(Indent))

        Return NewLine.ToString

    End Function
#End Region 'Overridables


End Class
