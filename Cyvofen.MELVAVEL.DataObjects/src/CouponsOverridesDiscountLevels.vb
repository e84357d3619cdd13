' Holds three Guid keys (coupon, discount tier and discount level) as plain properties. It exposes
' matching Coupon, DiscountTier and DiscountLevel objects that are built from those keys on first
' read and then cached. The object properties and the ID properties are independent: setting one
' does not update the other. Persistence uses a QueryBuilder shared by all instances and built on
' first use from the base builder.
Imports System.ComponentModel
Imports TorreTo.Data
''' <summary>
''' Per-coupon override that ties a coupon to a discount tier and a discount level. It is stored
''' in the MELVAVEL.Coupons.Overrides.DiscountLevels table.
''' </summary>
Public Class CouponsOverridesDiscountLevels
  Inherits SettingObject

#Region "Private Variables"
  Private m_CouponID As Guid = Guid.Empty
  Private m_DiscountTierId As Guid = Guid.Empty
  Private m_DiscountLevelId As Guid = Guid.Empty

  ''' <summary>
  ''' Nothing until the matching property is first read or set.
  ''' </summary>
  Private m_Coupon As Coupon = Nothing
  Private m_DiscountTier As DiscountTier = Nothing
  Private m_DiscountLevel As DiscountLevel = Nothing

#End Region

#Region "Public Properties"

  ''' <summary>
  ''' Gets/Sets the ID of the Coupon this override
  ''' Discount Level is bound to.
  ''' </summary>
  <Browsable(True), _
   Category("Default"), _
   Description("ID of the Coupon"), _
   DataObjectListParentId()> _
  Public Property CouponID() As Guid
    Get
      Return m_CouponID
    End Get
    Set(ByVal value As Guid)
      m_CouponID = value
    End Set
  End Property

  <Browsable(True), _
  Category("Default"), _
  Description("ID of the DiscountTier this override Shift setting applies to"), _
  DataObjectListParentId()> _
  Public Property DiscountTierId() As Guid
    Get
      Return m_DiscountTierId
    End Get
    Set(ByVal value As Guid)
      m_DiscountTierId = value
    End Set
  End Property

  <Browsable(True), _
  Category("Default"), _
  Description("ID of the DiscountLevel this override Shift setting applies to"), _
  DataObjectListParentId()> _
  Public Property DiscountLevelId() As Guid
    Get
      Return m_DiscountLevelId
    End Get
    Set(ByVal value As Guid)
      m_DiscountLevelId = value
    End Set
  End Property

  Public Property Coupon() As Coupon
    Get
      If m_Coupon Is Nothing Then
        ' The Coupon is built from CouponID at the time of first read. Changing CouponID
        ' afterwards does not replace the cached object, and setting Coupon does not change
        ' CouponID.
        m_Coupon = New Coupon(CouponID)
      End If

      Return m_Coupon
    End Get
    Set(ByVal value As Coupon)
      m_Coupon = value
    End Set
  End Property

  Public Property DiscountTier() As DiscountTier
    Get
      If m_DiscountTier Is Nothing Then
        m_DiscountTier = New DiscountTier(DiscountTierId)
      End If

      Return m_DiscountTier
    End Get
    Set(ByVal value As DiscountTier)
      m_DiscountTier = value
    End Set
  End Property

  Public Property DiscountLevel() As DiscountLevel
    Get
      If m_DiscountLevel Is Nothing Then
        ' Reads the field directly rather than the DiscountLevelId property; both hold the same
        ' value.
        m_DiscountLevel = New DiscountLevel(m_DiscountLevelId)
      End If

      Return m_DiscountLevel
    End Get
    Set(ByVal value As DiscountLevel)
      m_DiscountLevel = value
    End Set
  End Property
#End Region

#Region "Constructors"
  Public Sub New()
    MyBase.New()

  End Sub

  ''' <summary>
  ''' Copies through Copy with True as its second argument.
  ''' </summary>
  Public Sub New(ByVal SourceObject As CouponsOverridesDiscountLevels)

    MyBase.New()

    Copy(SourceObject, True)

  End Sub
#End Region

#Region "Persistence"

  ''' <summary>
  ''' One builder is shared by every instance of this type and created on the first read of
  ''' BaseQueryBuilder.
  ''' </summary>
  Private Shared m_QueryBuilder As QueryBuilder = Nothing

  Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
    Get
      If m_QueryBuilder Is Nothing Then
        m_QueryBuilder = CreatePrivateQueryBuilder()
      End If
      Return m_QueryBuilder
    End Get
  End Property

  Private Function CreatePrivateQueryBuilder() As QueryBuilder

    Dim oQueryBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)

    With oQueryBuilder
      .Table = "MELVAVEL.Coupons.Overrides.DiscountLevels"

      ' Only CouponId is added with ColumnFlags.Everything. The tier and level columns are added
      ' without flags.
      .Schema.Rows.Add("CouponId", "CouponID", ColumnFlags.Everything)
      .Schema.Rows.Add("DiscountTierID", "DiscountTierID")
      .Schema.Rows.Add("DiscountLevelId", "DiscountLevelId")

    End With

    Return oQueryBuilder

  End Function

#End Region

End Class
