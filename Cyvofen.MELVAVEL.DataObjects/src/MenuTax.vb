Option Strict On

Imports System.Text

''' <summary>
'''Represents a Menu and Tax settings within a Tax Tier. Effectively defines the tax rules for a specific Menu / Tax number
''' </summary>
Public Class MenuTax
    Inherits SettingObject


#Region " Private Member Variables "
    ''' <summary>
    ''' This class has no field for the tax number. The schema below maps the TaxNumber column to
    ''' the inherited Number property.
    ''' </summary>
    Private m_TaxTierID As Guid = Guid.Empty
    Private m_MenuID As Guid = Guid.Empty
    Private m_TaxFlag As Boolean = False
#End Region

#Region " Public Properties "

    ''' <summary>
    ''' ID of the Tax Tier that this setting applies to
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <TorreTo.Data.DataObjectListParentId()> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Description("ID of the Tax Tier that this setting applies to")> _
    Public Property TaxTierID() As Guid
        Get
            Return m_TaxTierID
        End Get
        Set(ByVal value As Guid)
            m_TaxTierID = value
        End Set
    End Property

    ''' <summary>
    ''' ID of the Menu that is Tax applies to
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>  
    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ID of the Menu that is Tax applies to")> _
    Public Property MenuID() As Guid
        Get
            Return m_MenuID
        End Get
        Set(ByVal value As Guid)
            m_MenuID = value
        End Set
    End Property

    ''' <summary>
    ''' Tax flag
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("Tax flag")> _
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
    ''' Creates a new instance of this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        Me.m_TaxTierID = Guid.Empty
        Me.m_MenuID = Guid.Empty
        Me.m_TaxFlag = False
    End Sub

    ''' <summary>
    ''' Create a new instance of this object
    ''' </summary>
    ''' <param name="TaxNumber">Number of the Tax that this settings applies to</param>
    ''' <param name="TaxFlag">Tax flag</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal TaxNumber As Integer, ByVal TaxFlag As Boolean)
        ' The tax number goes to the base constructor. MenuID and TaxTierID stay Guid.Empty until
        ' they are set.
        MyBase.New(TaxNumber)
        Me.m_TaxTierID = Guid.Empty
        Me.m_MenuID = Guid.Empty
        Me.m_TaxFlag = False

        Me.m_TaxFlag = TaxFlag
    End Sub

    ''' <summary>
    ''' Create a new instance of this object
    ''' </summary>
    ''' <param name="SourceTax">Source object to copy properties from</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceTax As MenuTax)
        MyBase.New()
        Me.m_TaxTierID = Guid.Empty
        Me.m_MenuID = Guid.Empty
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
    Public Overloads Sub Copy(ByVal SourceTax As MenuTax, Optional ByVal CopyAll As Boolean = True)
        ' The base copy runs first. After it only MenuID and TaxFlag are copied, and TaxTierID
        ' keeps its current value.
        MyBase.Copy(SourceTax, CopyAll)

        ' A Nothing source leaves MenuID and TaxFlag unchanged.
        If SourceTax Is Nothing = False Then
            With SourceTax
                ' Reads the source's private fields directly, which Visual Basic allows because
                ' both objects are MenuTax.
                Me.m_MenuID = .m_MenuID
                Me.m_TaxFlag = .m_TaxFlag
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
            ' Created once on first use and shared by all MenuTax instances. Each of these classes
            ' has its own Shared builder, so their tables and columns never mix.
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
        Dim RetVal As New TorreTo.Data.QueryBuilder(MyBase.BaseQueryBuilder)

        With RetVal
            .Table = "MELVAVEL.TaxTiers.Menu.Taxes"

            ' TaxTierId, MenuId and TaxNumber carry the Insert, Update and Filter flags, and
            ' UseTaxRules carries none. Property names are strings, so a rename is not checked by
            ' the compiler.
            .Schema.Rows.Add(New Object() {"TaxTierId", "TaxTierID", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            .Schema.Rows.Add(New Object() {"MenuId", "MenuID", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            ' The column is named TaxNumber but the property is Number, the inherited one, not a
            ' property of this class.
            .Schema.Rows.Add(New Object() {"TaxNumber", "Number", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            ' The column name and the property name differ here: UseTaxRules holds TaxFlag.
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

        ' Indent 3 gives a three-space prefix. Zero or less gives none, and a negative value never
        ' reaches PadLeft, which would throw.
        If Indent > 0 Then Prefix = Prefix.PadLeft(Indent)

        Builder.Append(MyBase.DumpObject(Indent))

        Builder.AppendLine(Prefix & "TaxTierID: " & Me.TaxTierID.ToString)
        Builder.AppendLine(Prefix & "MenuID: " & Me.MenuID.ToString)
        Builder.AppendLine(Prefix & "Tax Flag: " & Me.TaxFlag.ToString)

        Return Builder.ToString
    End Function
#End Region

   
End Class
