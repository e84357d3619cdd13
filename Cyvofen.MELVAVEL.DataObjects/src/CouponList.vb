''' <summary>
''' Keeps coupons in a typed list whose filters return a CouponList, so results can be filtered
''' again. GetCouponsByType scans every item and keeps those whose CouponType equals the argument;
''' since enum aliases share values, passing an alias matches its base member too. GetActive,
''' GetDisabled and GetModifiedSince shadow the base methods and rewrap the base result in a new
''' CouponList. A call made through a base-typed reference still reaches the base version.
''' </summary>
Public Class CouponList(Of T As Coupon)
    Inherits NamedTimestampedObjectList(Of T)

    Public Function GetCouponsByType(ByVal CouponType As Coupon.CouponTypes) As CouponList(Of T)
        Dim ReturnList As New CouponList(Of T)
        For Each oCouponItem As Coupon In Me
            If oCouponItem.CouponType = CouponType Then
                ReturnList.Add(oCouponItem)
            End If
        Next
        Return ReturnList
    End Function

    Public Shadows Function GetActive() As CouponList(Of T)
        Dim ReturnList As New CouponList(Of T)
        ReturnList.AddRange(MyBase.GetActive())
        Return ReturnList
    End Function

    Public Shadows Function GetDisabled() As CouponList(Of T)
        Dim ReturnList As New CouponList(Of T)
        ReturnList.AddRange(MyBase.GetDisabled())
        Return ReturnList
    End Function

    Public Shadows Function GetModifiedSince(ByVal TargetDate As Date) As CouponList(Of T)
        Dim ReturnList As New CouponList(Of T)
        ReturnList.AddRange(MyBase.GetModifiedSince(TargetDate))
        Return ReturnList
    End Function
End Class
