' Holds one discount setting for a minor category within a discount tier. It pairs the inherited
' Number with an allowed flag in the minor category discount table, the same table the tier and
' category pairs are read from. Its shared query builder maps properties to columns once per
' process. Copies made through Copy or the copy constructor keep the category and flag, and they
' are used when discount dictionaries are duplicated.
Imports TorreTo.Data

Public Class MinorCategoryDiscount
    Inherits SettingObject

#Region "Variables"
    Private m_DiscountTierID As Guid
    Private m_MinorCategoryID As Guid
    Private m_DiscountFlag As Boolean

    ''' <summary>
    ''' Built once, on the first read of BaseQueryBuilder, and reused by all instances.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
#End Region

#Region "Public Properties"
    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("ID of the Discount Tier that this setting applies to"), DataObjectListParentId()> _
    Public Property DiscountTierID() As Guid
        Get
            Return m_DiscountTierID
        End Get

        Set(ByVal Value As Guid)
            m_DiscountTierID = Value
        End Set
    End Property

    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("ID of the Minor category that is discount applies to")> _
    Public Property MinorCategoryID() As Guid
        Get
            Return m_MinorCategoryID
        End Get

        Set(ByVal Value As Guid)
            m_MinorCategoryID = Value
        End Set
    End Property

    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("Discount flag")> _
    Public Property DiscountFlag() As Boolean
        Get
            Return m_DiscountFlag
        End Get

        Set(ByVal Value As Boolean)
            m_DiscountFlag = Value
        End Set
    End Property
#End Region

#Region "Construction, Finalization and Disposal"
    Public Sub New()
        MyBase.New()

        m_DiscountTierID = Guid.Empty
        m_MinorCategoryID = Guid.Empty
        m_DiscountFlag = False
    End Sub

    ''' <summary>
    ''' DiscountTierID keeps its empty default from the parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal MyMinorCategoryID As Guid, ByVal MyDiscountNumber As Integer, ByVal MyDiscountFlag As Boolean)
        Me.New()

        Me.MinorCategoryID = MyMinorCategoryID
        Me.Number = MyDiscountNumber
        Me.DiscountFlag = MyDiscountFlag
    End Sub

    Public Sub New(ByVal SourceDiscount As MinorCategoryDiscount)
        Me.New()

        Copy(SourceDiscount)
    End Sub

    Public Overloads Sub Copy(ByVal SourceDiscount As MinorCategoryDiscount, Optional ByVal CopyAll As Boolean = True)
        ' The base Copy runs first. Then, for a non-null source, the minor category ID and the
        ' flag are copied.
        MyBase.Copy(SourceDiscount, CopyAll)

        If Not SourceDiscount Is Nothing Then
            With SourceDiscount
                Me.MinorCategoryID = .MinorCategoryID
                Me.DiscountFlag = .DiscountFlag
            End With
        End If
    End Sub
#End Region

#Region "Overriden methods"
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If (m_QueryBuilder Is Nothing) Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Starts from the base builder and adds one schema row per mapped property: column,
        ' property name and, where given, flags.
        Dim ReturnValue As New QueryBuilder(MyBase.BaseQueryBuilder)

        With ReturnValue
            .Table = "MELVAVEL.DiscountTiers.MinorCategory.Discounts"

            .Schema.Rows.Add(New Object() {"DiscountTierId", "DiscountTierID", ColumnFlags.Everything})
            .Schema.Rows.Add(New Object() {"MinorCategoryId", "MinorCategoryID", ColumnFlags.Everything})
            ' The DiscountNumber column backs the inherited Number, and that Number is the key
            ' other code uses to store discounts in dictionaries.
            .Schema.Rows.Add(New Object() {"DiscountNumber", "Number", ColumnFlags.Everything})
            ' DiscountAllowed maps to DiscountFlag, and no flags value is given for it.
            .Schema.Rows.Add(New Object() {"DiscountAllowed", "DiscountFlag"})
        End With

        Return ReturnValue
    End Function

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New Text.StringBuilder
        Dim Pad As String = String.Empty

        ' Indent 4 gives four spaces of padding. Indent 0 or below leaves Pad empty.
        If Indent > 0 Then Pad = Pad.PadLeft(Indent)

        ' The base dump is followed by the tier ID, the category ID and the flag at the same
        ' indent.
        sb.Append(MyBase.DumpObject(Indent))
        sb.AppendLine(Pad + "DiscountTierID: " + Me.DiscountTierID.ToString())
        sb.AppendLine(Pad + "MinorCategoryID: " + Me.MinorCategoryID.ToString())
        sb.AppendLine(Pad + "DiscountFlag: " + Me.DiscountFlag.ToString())
        Return sb.ToString()
    End Function
#End Region

End Class
