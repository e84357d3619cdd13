Option Strict On

Imports System.Text

''' <summary>
'''Represents a Tax and Minor Category settings within a Tax Tier. Effectively defines the tax rules for a specific Minor Category / Tax number
''' </summary>
Public Class MinorCategoryTax
	Inherits SettingObject

#Region " Private Member Variables "
    Private m_TaxTierID As Guid = Guid.Empty
	Private m_MinorCategoryID As Guid = Guid.Empty
	Private m_TaxFlag As Boolean = False
#End Region

#Region " Public Properties "
    ''' <summary>
	''' ID of the Tax Tier that this setting applies to
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
    <System.ComponentModel.Description("ID of the Tax Tier that this setting applies to")> _
    <System.ComponentModel.Browsable(True)> _
    <TorreTo.Data.DataObjectListParentId()> _
    <System.ComponentModel.Category("Default")> _
    Public Property TaxTierID() As Guid
        Get
            Return m_TaxTierID
        End Get
        Set(ByVal value As Guid)
            m_TaxTierID = value
        End Set
    End Property

    ''' <summary>
	''' ID of the Minor category that this Tax applies to
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
    <System.ComponentModel.Description("ID of the Minor category that this Tax applies to")> _
     <System.ComponentModel.Browsable(True)> _
     <System.ComponentModel.Category("Default")> _
    Public Property MinorCategoryID() As Guid
        Get
            Return m_MinorCategoryID
        End Get
        Set(ByVal value As Guid)
            m_MinorCategoryID = value
        End Set
    End Property

    ''' <summary>
	''' Use Tax Rules flag
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
    <System.ComponentModel.Description("Use Tax Rules flag")> _
     <System.ComponentModel.Browsable(True)> _
      <System.ComponentModel.Category("Default")> _
    Public Property TaxFlag() As Boolean
        Get
            Return m_TaxFlag
        End Get
        Set(ByVal value As Boolean)
            m_TaxFlag = value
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
        Me.m_TaxTierID = Guid.Empty
        Me.m_MinorCategoryID = Guid.Empty
        Me.m_TaxFlag = False
    End Sub

    ''' <summary>
    ''' Create a new instance of this object
    ''' </summary>
    ''' <param name="MyMinorCategoryID">ID of the Minor Category that this settings applies to</param>
    ''' <param name="MyTaxNumber">Number of the Tax that this settings applies to</param>
    ''' <param name="MyTaxFlag">Use Tax Rules flag</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal MyMinorCategoryID As Guid, ByVal MyTaxNumber As Integer, ByVal MyTaxFlag As Boolean)
        ' No number goes to the base constructor here. Number is set from MyTaxNumber after the
        ' defaults.
        MyBase.New()
        Me.m_TaxTierID = Guid.Empty
        Me.m_MinorCategoryID = Guid.Empty
        Me.m_TaxFlag = False

        ' TaxTierID is not a parameter, so it stays Guid.Empty until it is set.
        MinorCategoryID = MyMinorCategoryID
        ' MyTaxNumber is stored as given, with no range check, in the inherited Number property,
        ' which maps to the TaxNumber column.
        Me.Number = MyTaxNumber
        TaxFlag = MyTaxFlag

    End Sub

    ''' <summary>
    ''' Create a new instance of this object
    ''' </summary>
    ''' <param name="SourceTax">Source object to copy properties from</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceTax As MinorCategoryTax)
        MyBase.New()
        Me.m_TaxTierID = Guid.Empty
        Me.m_MinorCategoryID = Guid.Empty
        Me.m_TaxFlag = False

        ' Copy does not take TaxTierID, so an object built this way keeps Guid.Empty as its tier
        ' ID until it is set.
        Me.Copy(SourceTax, True)
    End Sub

    ''' <summary>
    ''' Copy properties from anotehr object
    ''' </summary>
    ''' <param name="SourceTax">Source object to copy properties from</param>
    ''' <param name="CopyAll">Flag indicating whether to copy ALL child objects or not</param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceTax As MinorCategoryTax, Optional ByVal CopyAll As Boolean = True)
        ' The base copy runs first. After it only MinorCategoryID and TaxFlag are copied, and
        ' TaxTierID keeps its current value.
        MyBase.Copy(SourceTax, CopyAll)

        ' A Nothing source leaves MinorCategoryID and TaxFlag unchanged.
        If SourceTax Is Nothing = False Then
            With SourceTax
                ' The Me side is this object and the dotted side is the source, through the
                ' properties rather than the fields.
                Me.MinorCategoryID = .MinorCategoryID
                Me.TaxFlag = .TaxFlag
            End With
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
            ' Created once on first use and kept in a Shared field, so every MinorCategoryTax
            ' instance reuses the same builder.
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
            .Table = "MELVAVEL.TaxTiers.MinorCategory.Taxes"

            ' TaxTierId, MinorCategoryId and TaxNumber carry the Insert, Update and Filter flags.
            ' Property names are strings, so a rename is not checked by the compiler.
            .Schema.Rows.Add(New Object() {"TaxTierId", "TaxTierID", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            .Schema.Rows.Add(New Object() {"MinorCategoryId", "MinorCategoryID", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            .Schema.Rows.Add(New Object() {"TaxNumber", "Number", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            ' The column name and the property name differ: UseTaxRules holds TaxFlag, and it is
            ' the only column without flags.
            .Schema.Rows.Add(New Object() {"UseTaxRules", "TaxFlag"})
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

        ' Indent 5 gives a five-space prefix. Zero or less gives none, so PadLeft never sees a
        ' negative width.
        If Indent > 0 Then Prefix = Prefix.PadLeft(Indent)

        ' The base lines come first, and this class's lines follow with the same prefix.
        Builder.Append(MyBase.DumpObject(Indent))

        Builder.AppendLine(Prefix & "TaxTierID: " & Me.TaxTierID.ToString)
        Builder.AppendLine(Prefix & "MinorCategoryID: " & Me.MinorCategoryID.ToString)
        Builder.AppendLine(Prefix & "TaxFlag: " & Me.TaxFlag.ToString)

        Return Builder.ToString
    End Function
#End Region

End Class
