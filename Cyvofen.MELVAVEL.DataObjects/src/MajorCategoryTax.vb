Option Strict On

Imports System.Text

''' <summary>
'''Represents a Tax and Major Category settings within a Tax Tier. Effectively defines the tax rules for a specific Major Category / Tax number
''' </summary>
Public Class MajorCategoryTax
	Inherits SettingObject


#Region " Private Member Variables "
    Private m_TaxTierID As Guid = Guid.Empty
	Private m_MajorCategoryID As Guid = Guid.Empty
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
	''' ID of the major category that is Tax applies to
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ID of the major category that is Tax applies to")> _
    <System.ComponentModel.Category("Default")> _
    Public Property MajorCategoryID() As Guid
		Get
			Return m_MajorCategoryID
		End Get
		Set(ByVal value As Guid)
			m_MajorCategoryID = value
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
	''' Create a new instance of this object
	''' </summary>
	''' <remarks></remarks>
	Public Sub New()
		MyBase.New()
		Me.m_TaxTierID = Guid.Empty
		Me.m_MajorCategoryID = Guid.Empty
		Me.m_TaxFlag = False
	End Sub

	''' <summary>
	''' Create a new instance of this object
	''' </summary>
	''' <param name="MyMajorCategoryID">ID of the Major Category that this settings applies to</param>
	''' <param name="MyDiscountNumber">Number of the Tax that this settings applies to</param>
	''' <param name="MyTaxFlag">Tax flag</param>
	''' <remarks></remarks>
	Public Sub New(ByVal MyMajorCategoryID As Guid, ByVal MyDiscountNumber As Integer, ByVal MyTaxFlag As Boolean)
		' No number goes to the base constructor here. Number is set below, after the defaults.
		MyBase.New()
		Me.m_TaxTierID = Guid.Empty
		Me.m_MajorCategoryID = Guid.Empty
		Me.m_TaxFlag = False

		' Unqualified names here are this object's properties. TaxTierID is not a parameter, so it
		' stays Guid.Empty until it is set.
		MajorCategoryID = MyMajorCategoryID
		TaxFlag = MyTaxFlag
		' MyDiscountNumber is stored as the tax number. It goes into the inherited Number
		' property, which maps to the TaxNumber column.
		Me.Number = MyDiscountNumber
	End Sub

	''' <summary>
	''' Create a new instance of this object
	''' </summary>
	''' <param name="SourceTax">Source object to copy properties from</param>
	''' <remarks></remarks>
	Public Sub New(ByVal SourceTax As MajorCategoryTax)
		MyBase.New()
		Me.m_TaxTierID = Guid.Empty
		Me.m_MajorCategoryID = Guid.Empty
		Me.m_TaxFlag = False

		' Copy does not take TaxTierID, so an object built this way keeps Guid.Empty as its tier
		' ID.
		Me.Copy(SourceTax, True)
	End Sub

	''' <summary>
	''' Copy properties from anotehr object
	''' </summary>
	''' <param name="SourceTax">Source object to copy properties from</param>
	''' <param name="CopyAll">Flag indicating whether to copy ALL child objects or not</param>
	''' <remarks></remarks>
	Public Overloads Sub Copy(ByVal SourceTax As MajorCategoryTax, Optional ByVal CopyAll As Boolean = True)
		' The base copy runs first. After it only MajorCategoryID and TaxFlag are copied, and
		' TaxTierID keeps its current value.
		MyBase.Copy(SourceTax, CopyAll)

		' A Nothing source leaves MajorCategoryID and TaxFlag unchanged.
		If SourceTax Is Nothing = False Then
			With SourceTax
				' Inside the With block, the undotted left side is this object's property and the
				' dotted right side is the source's.
				MajorCategoryID = .MajorCategoryID
				TaxFlag = .TaxFlag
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
            ' Created once on first use and shared by every MajorCategoryTax instance.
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
            .Table = "MELVAVEL.TaxTiers.MajorCategory.Taxes"

            ' TaxTierId, MajorCategoryId and TaxNumber carry the Insert, Update and Filter flags.
            ' Property names are strings, so a rename is not checked by the compiler.
            .Schema.Rows.Add(New Object() {"TaxTierId", "TaxTierID", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            .Schema.Rows.Add(New Object() {"MajorCategoryId", "MajorCategoryID", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            .Schema.Rows.Add(New Object() {"TaxNumber", "Number", TorreTo.Data.ColumnFlags.Insert Or TorreTo.Data.ColumnFlags.Update Or TorreTo.Data.ColumnFlags.Filter})
            ' UseTaxRules is the only column without flags, and it holds TaxFlag.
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

        ' Indent 2 gives a two-space prefix. Zero or less gives none, so PadLeft never sees a
        ' negative width.
        If Indent > 0 Then Prefix = Prefix.PadLeft(Indent)

        Builder.Append(MyBase.DumpObject(Indent))

        Builder.AppendLine(Prefix & "TaxTierID: " & Me.TaxTierID.ToString)
        Builder.AppendLine(Prefix & "MajorCategoryID: " & Me.MajorCategoryID.ToString)
        Builder.AppendLine(Prefix & "TaxFlag: " & Me.TaxFlag.ToString)

        Return Builder.ToString
    End Function
#End Region

End Class
