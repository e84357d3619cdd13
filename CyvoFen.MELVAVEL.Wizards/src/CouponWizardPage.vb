''' <summary>
''' Wizard page for a Coupon that belongs to the session's concept.
''' </summary>
Public Class CouponWizardPage
    Inherits ConceptObjectWizardPage(Of DataObjects.Coupon)

End Class
