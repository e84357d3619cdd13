' Defines two pricing data objects. PriceLevel describes a numbered price level stored in
' MELVAVEL.PriceLevels, and Price holds one amount for an item, a price tier and a level number in
' MELVAVEL.Items.Prices. A Price is tied to a level by number, not by reference, so the Price
' constructor that takes a PriceLevel keeps only its PriceNumber. Each class lazily builds its own
' shared QueryBuilder from its base class's builder, and each Copy copies the base fields before
' its own.
Imports System.ComponentModel
Imports System.Data.Common
Imports TorreTo.Data

Public Class Price
    Inherits SettingObject

#Region "Data Members"

    Private m_ItemID As Guid = Guid.Empty
    Private m_PriceTierID As Guid = Guid.Empty
    ''' <summary>
    ''' The amount's column is named only by the DataFieldBinding attribute on the Price property,
    ''' not by a schema row in CreatePrivateQueryBuilder.
    ''' </summary>
    Private m_Price As Decimal = 0.0

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Friend, so only code in this assembly can reach the item ID, although Copy still carries it
    ''' from one price to another.
    ''' </summary>
    <Category("Default")> _
    <Description("Property that allows access to the ID of the Item")> _
    <Browsable(True)> _
    Friend Property ItemID() As Guid
        Get
            Return m_ItemID
        End Get
        Set(ByVal Value As Guid)
            m_ItemID = Value
        End Set
    End Property


    <Browsable(True)> _
    <Description("ID of the price tier")> _
    <Category("Default")> _
    Public Property PriceTierID() As Guid
        Get
            Return m_PriceTierID
        End Get
        Set(ByVal Value As Guid)
            m_PriceTierID = Value
        End Set
    End Property

    <Browsable(True)> _
    <Category("Default")> _
    <Description("Price associated with price number")> _
    <DataFieldBinding("ItemPrice")> _
    Property Price() As Decimal
        Get
            Return m_Price
        End Get
        Set(ByVal Value As Decimal)
            m_Price = Value
        End Set
    End Property

#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The number goes to the SettingObject base, and the schema maps the inherited Number property
    ''' to the PriceLevelNumber key column.
    ''' </summary>
    Public Sub New(ByVal MyPriceNumber As Integer, ByVal MyPrice As Decimal)
        MyBase.New(MyPriceNumber)
        m_Price = MyPrice
    End Sub

    ''' <summary>
    ''' The price of level 1 in the given tier; the alternate-menu price holds the menu's number.
    ''' </summary>
    Public Sub New(ByVal MyPrice As Decimal, ByVal MyPriceTierID As Guid)
        Me.New(1, MyPrice, MyPriceTierID)
    End Sub

    Public Sub New(ByVal MyPriceNumber As Integer, ByVal MyPrice As Decimal, _
                   ByVal MyPriceTierID As Guid)

        MyBase.New(MyPriceNumber)
        m_Price = MyPrice
        Me.PriceTierID = MyPriceTierID
    End Sub

    ''' <summary>
    ''' Only the level's PriceNumber is taken; the amount stays 0 and the tier and item IDs stay
    ''' Guid.Empty until they are set.
    ''' </summary>
    Public Sub New(ByVal PriceLevel As PriceLevel)
        MyBase.New(PriceLevel.PriceNumber)
    End Sub

    ''' <summary>
    ''' No base constructor is named, so the base's parameterless one runs first and Copy then
    ''' overwrites the fields. For a Nothing source, the If in Copy leaves Price's own fields at
    ''' their defaults.
    ''' </summary>
    Public Sub New(ByVal SourcePrice As Price)

        Copy(SourcePrice)

    End Sub

    ''' <summary>
    ''' Shadows hides the base Copy for calls made through a Price reference. The base fields are
    ''' copied first, then the amount, tier and item are taken from the source.
    ''' </summary>
    Public Shadows Sub Copy(ByVal SourcePrice As Price)

        MyBase.Copy(SourcePrice, True) ' Copy the base class first

        ' Now do our class
        If SourcePrice IsNot Nothing Then
            With SourcePrice
                Price = .Price
                PriceTierID = .PriceTierID
                ItemID = .ItemID
            End With
        End If

    End Sub

#Region "IDataObject"

    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)
        With qb
            .Table = "MELVAVEL.Items.Prices"

            ' The three key rows together identify a price row, giving one amount per item, tier
            ' and level number.
            .Schema.Rows.Add("ItemId", "ItemID", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey)
            .Schema.Rows.Add("PriceTierId", "PriceTierID", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey)
            .Schema.Rows.Add("PriceLevelNumber", "Number", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey)

            ' BindAttributes receives the builder once the three key rows are in place; the Price
            ' property's DataFieldBinding is the only such attribute declared in this class.
            BindAttributes(qb)

        End With

        Return qb
    End Function

#End Region

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        Dim sb As New Text.StringBuilder
        Dim strBuffer As String = String.Empty

        If Indent > 0 Then strBuffer = strBuffer.PadLeft(Indent)
        sb.Append(MyBase.DumpObject(Indent))

        Return sb.ToString

    End Function

End Class

Public Class PriceLevel
    Inherits ConceptObject

#Region "Data Members"

    Private m_PriceNumber As Integer = 0

#End Region

#Region "Public Properties"

    <Browsable(True)> _
    <Category("Default")> _
    <Description("Price Number")> _
    Property PriceNumber() As Integer
        Get
            Return m_PriceNumber
        End Get
        Set(ByVal Value As Integer)
            m_PriceNumber = Value
        End Set
    End Property

#End Region

    Public Sub New()
        MyBase.new()
    End Sub

    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    Public Sub New(ByVal PriceName As String)
        MyBase.New(PriceName)
    End Sub

    Public Sub New(ByVal PriceName As String, ByVal MyPriceNumber As Integer)
        MyBase.New(PriceName)
        Me.PriceNumber = MyPriceNumber
    End Sub

    Public Sub New(ByVal SourceLevel As PriceLevel)
        Copy(SourceLevel)
    End Sub

    ''' <summary>
    ''' Copy runs before ConceptID is set, so the given ID replaces the one copied from the source,
    ''' and the new level keeps the source's other fields under its own ID.
    ''' </summary>
    Friend Sub New(ByVal MyConceptID As Guid, ByVal SourceLevel As PriceLevel)
        Copy(SourceLevel)
        Me.ConceptID = MyConceptID
    End Sub

    Friend Sub New(ByVal MyConceptID As Guid, ByVal MyPriceName As String, _
                   ByVal MyPriceNumber As Integer)

        ' MyClass.New calls this class's own name-and-number constructor, so the name reaches the
        ' base and PriceNumber is set before the ID is assigned.
        MyClass.New(MyPriceName, MyPriceNumber)
        Me.ConceptID = MyConceptID
    End Sub

    ''' <summary>
    ''' CopyAll is passed straight to the base copy. PriceNumber is copied whatever its value, but
    ''' only when a source is given.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceLevel As PriceLevel, _
                              Optional ByVal CopyAll As Boolean = True)

        MyBase.Copy(SourceLevel, CopyAll)

        If SourceLevel IsNot Nothing Then
            PriceNumber = SourceLevel.PriceNumber
        End If

    End Sub

#Region "IDataObject"

    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)
        With qb
            .Table = "MELVAVEL.PriceLevels"

            ' PriceNumber maps to PriceLevelNumber, the same column that Price uses as one of its
            ' keys.
            .Schema.Rows.Add("PriceLevelId", "ID", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey)
            .Schema.Rows.Add("PriceLevelName", "Name")
            .Schema.Rows.Add("PriceLevelDescription", "Description")
            .Schema.Rows.Add("PriceLevelNumber", "PriceNumber")

        End With

        Return qb
    End Function

    ''' <summary>
    ''' Adds one line after the base dump, indented by Indent spaces; for example, Indent 4 and
    ''' PriceNumber 3 append "    Price Number: 3" and a line break.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        Dim sb As New Text.StringBuilder
        Dim strBuffer As String = String.Empty

        If Indent > 0 Then strBuffer = strBuffer.PadLeft(Indent)
        sb.Append(MyBase.DumpObject(Indent))
        sb.AppendLine(strBuffer & "Price Number: " & Me.PriceNumber.ToString)

        Return sb.ToString

    End Function

#End Region


End Class
