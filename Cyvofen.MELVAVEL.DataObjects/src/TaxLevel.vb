Option Strict On

Imports System.Text

''' <summary>
'''Represents a tax. 
''' </summary>
Public Class TaxLevel
	Inherits NamedTimestampedObject

#Region " Private Member Variables "
    ''' <summary>
    ''' Every constructor writes these same defaults again after the base constructor runs, so zero
    ''' and Guid.Empty are the starting state whichever constructor is used.
    ''' </summary>
    Private m_TaxNumber As Integer = 0
    Private m_TaxTierID As Guid = Guid.Empty
#End Region

#Region " Public Properties "
    ''' <summary>
	''' Tax Number
	''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks> 
    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("Tax Number")> _
    Public Property TaxNumber() As Integer
        Get
            Return Me.m_TaxNumber
        End Get
        Set(ByVal value As Integer)
            Me.m_TaxNumber = value
        End Set
    End Property

    ''' <summary>
    ''' ID of the Tax Tier that owns this price
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <TorreTo.Data.DataObjectListParentId()> _
     <System.ComponentModel.Browsable(True)> _
     <System.ComponentModel.Category("Default")> _
     <System.ComponentModel.Description("ID of the Tax Tier that owns this price")> _
      Public Property TaxTierID() As Guid
        Get
            Return Me.m_TaxTierID
        End Get
        Set(ByVal value As Guid)
            Me.m_TaxTierID = value
        End Set
    End Property
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Create a new instance of this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        Me.m_TaxNumber = 0
        Me.m_TaxTierID = Guid.Empty
    End Sub

    ''' <summary>
    ''' Create and load a new object with the identifier
    ''' </summary>
    ''' <param name="UniqueID">Identifier of the object to load</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
        Me.m_TaxNumber = 0
        Me.m_TaxTierID = Guid.Empty
    End Sub

    ''' <summary>
    ''' Create and load a new object with the name
    ''' </summary>
    ''' <param name="TaxName">Name of the tax to load</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal TaxName As String)
        MyBase.New(TaxName)
        Me.m_TaxNumber = 0
        Me.m_TaxTierID = Guid.Empty
    End Sub

    ''' <summary>
    ''' Create and load a new object with the name
    ''' </summary>
    ''' <param name="TaxName">Name of the tax to load</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal TaxName As String, ByVal NewTaxNumber As Integer)
        MyBase.New(TaxName)
        Me.m_TaxNumber = 0
        Me.m_TaxTierID = Guid.Empty
        ' The zero written above is replaced here. NewTaxNumber is stored as given, with no range
        ' check, so zero or a negative number is kept.
        Me.TaxNumber = NewTaxNumber
    End Sub

    ''' <summary>
    ''' Create a new object and copy the properties of another tax level
    ''' </summary>
    ''' <param name="SourceLevel">Source tax to copy from</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceLevel As TaxLevel)
        MyBase.New()
        Me.m_TaxNumber = 0
        Me.m_TaxTierID = Guid.Empty

        ' Copy does not take TaxTierID, so an object built this way keeps Guid.Empty as its tier
        ' ID until it is set.
        Me.Copy(SourceLevel, True)
    End Sub

    ''' <summary>
    ''' Copy properties from another object
    ''' </summary>
    ''' <param name="SourceLevel">Source tax level to copy from</param>
    ''' <param name="CopyAll">Flag indicating whether to copy ALL child objects or not</param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceLevel As TaxLevel, Optional ByVal CopyAll As Boolean = True)
        ' The three-argument overload runs first. After it only TaxNumber is copied here, and
        ' TaxTierID keeps its current value.
        Me.Copy(SourceLevel, CopyAll, True)
        ' With a Nothing source, TaxNumber keeps its current value.
        If SourceLevel Is Nothing = False Then
            Me.TaxNumber = SourceLevel.TaxNumber
        End If
    End Sub
#End Region

#Region " Query Builder "
    ''' <summary>
    ''' Query builder used to modify
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            ' Built once on first use and kept in a Shared field, so every TaxLevel instance
            ' reuses the same builder.
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = Me.CreatePrivateQueryBuilder

            Return m_QueryBuilder
        End Get
    End Property
    Private Shared m_QueryBuilder As TorreTo.Data.QueryBuilder = Nothing

    ''' <summary>
    ''' Private function for creating the query builder
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
        ' Starts from the base class's builder and adds this table and its columns to it.
        Dim RetVal As New TorreTo.Data.QueryBuilder(MyBase.BaseQueryBuilder)

        With RetVal
            .Table = "MELVAVEL.TaxTiers.TaxLevels"

            ' Each row pairs a table column with a property name given as a string, so a property
            ' rename is not caught by the compiler. In this table only the ID row carries the
            ' Filter, Insert and Update flags.
            .Schema.Rows.Add(New Object() {"TaxLevelId", "ID", TorreTo.Data.ColumnFlags.Filter Or TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update})
            .Schema.Rows.Add(New Object() {"TaxTierId", "TaxTierID"})
            .Schema.Rows.Add(New Object() {"TaxLevelName", "Name"})
            .Schema.Rows.Add(New Object() {"TaxLevelDescription", "Description"})
            .Schema.Rows.Add(New Object() {"TaxLevelNumber", "TaxNumber"})
        End With

        Return RetVal
    End Function

    ''' <summary>
    ''' Dumps this object to a string
    ''' </summary>
    ''' <param name="Indent">Indent size</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim Builder As New System.Text.StringBuilder
        Dim Prefix As String

        Prefix = String.Empty

        ' PadLeft on an empty string yields Indent spaces; Indent 4 gives four spaces. The check
        ' leaves the prefix empty for zero, and keeps a negative Indent from reaching PadLeft,
        ' which would throw.
        If Indent > 0 Then Prefix = Prefix.PadLeft(Indent)

        ' The base lines come first, and this class's lines follow with the same prefix.
        Builder.Append(MyBase.DumpObject(Indent))

        Builder.AppendLine(Prefix & "TaxTierID: " & Me.TaxTierID.ToString)
        Builder.AppendLine(Prefix & "Tax Number: " & Me.TaxNumber.ToString)

        Return Builder.ToString
    End Function
#End Region

End Class
