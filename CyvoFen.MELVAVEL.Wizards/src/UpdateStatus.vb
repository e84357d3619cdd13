''' <summary>
''' Holds Boolean flags, one per item or button field, all False on construction. The wizard
''' controller's Status property keeps an instance in the session under "UpdateStatus".
''' </summary>
Public Class UpdateStatus
    ''' <summary>
    ''' The item flags share names with fields that UpdateItemAdvancedOption copies, such as
    ''' PrepMinutes and Points.
    ''' </summary>
    Public Property ItemMasterItemNumberUpdate As Boolean
    Public Property ItemPrepMinutesUpdate As Boolean
    Public Property ItemFoodCostFromRecipeUpdate As Boolean
    Public Property ItemCoversUpdate As Boolean
    Public Property ItemPointsUpdate As Boolean

    ''' <summary>
    ''' These thirteen flags match, one for one, the ButtonProperties fields that
    ''' UpdateButtonAdvancedOption copies onto its template.
    ''' </summary>
    Public Property ButtonExcludeFromServiceChargeUpdate As Boolean
    Public Property ButtonExcludeFromServiceCharge2Update As Boolean
    Public Property ButtonExcludeFromGratuityUpdate As Boolean
    Public Property ButtonCoversFromItemPriceUpdate As Boolean
    Public Property ButtonNumberCustomersUpdate As Boolean
    Public Property ButtonCoversUpdate As Boolean
    Public Property ButtonExcludeGuestCheckPrintUpdate As Boolean
    Public Property ButtonPrintScaleLabelUpdate As Boolean
    Public Property ButtonRequiresSeatNumberUpdate As Boolean
    Public Property ButtonExcludeCouponsUpdate As Boolean
    Public Property ButtonHasReorderUpdate As Boolean
    Public Property ButtonRequiresManagerUpdate As Boolean
    Public Property ButtonHasSpecialTaxesUpdate As Boolean
    ''' <summary>
    ''' From here on, the flags name fields that UpdateButtonAdvancedOption does not copy.
    ''' </summary>
    Public Property ButtonPrintScaleLabelChargeUpdate As Boolean
    Public Property ButtonPrintZeroDollarsUpdate As Boolean
    Public Property ButtonMixModGroupUpdate As Boolean

    Public Property ButtonHideAutoModifierPopUp As Boolean
    Public Property ButtonHideMaySelectPopUp As Boolean

End Class
