' Lets the wizard user pick which discount level a comp coupon fires, then rewrites the coupon's
' button item to match. On load the combo box is filled with a "None" entry numbered 0, followed
' by the discount levels of the concept's first discount tier. Each time the page is entered, the
' coupon's stored DiscountLevelNumber is matched back to a combo entry. On leave, once
' ValidateForm passes, the choice is written to the coupon and its item's price and discount
' overrides are rebuilt. The concept, coupon and wizard mode all come from the frame's wizard
' session.
Imports System.Text

Public Class CouponChooseDiscountLevel

#Region " Properties "

  ''' <summary>
  ''' Each of these properties reads the session again on every access rather than caching the
  ''' value.
  ''' </summary>
  Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
    Get
      Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
    End Get
  End Property

    Private ReadOnly Property Coupon() As Cyvofen.MELVAVEL.DataObjects.Coupon
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region


#Region " Page Events "

    Private Sub CouponChooseDiscountLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

        'Start with the "None" level
        Dim noneLevel As New Cyvofen.MELVAVEL.DataObjects.DiscountLevel("None")
        ' Number 0 is the value that WizardPageEnter and WizardPageLeave treat as no discount.
        noneLevel.DiscountNumber = 0
        cmbDiscounts.Items.Add(noneLevel)

        For Each discountTier As Cyvofen.MELVAVEL.DataObjects.DiscountTier In Me.Concept.DiscountTiers
            For Each discountLevel As Cyvofen.MELVAVEL.DataObjects.DiscountLevel In discountTier.DiscountLevels
                cmbDiscounts.Items.Add(discountLevel)
            Next
            ' Exit For stops after the first tier, so only that tier's levels are offered.
            Exit For
        Next

        ' Entries are shown by their Name property.
        If cmbDiscounts.Items.Count > 0 Then cmbDiscounts.DisplayMember = "Name"

        SetNextPage()

    End Sub

    Private Sub CouponChooseDiscountLevel_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResource()
        SetNextPage()
        Me.lblErrorMessage.Visible = False

        ' A nonzero stored number selects the entry with the same DiscountNumber; if none matches,
        ' the current selection is left unchanged.
        If Me.Coupon.DiscountLevelNumber <> 0 Then
            For Each level As Cyvofen.MELVAVEL.DataObjects.DiscountLevel In cmbDiscounts.Items
                If level.DiscountNumber = Me.Coupon.DiscountLevelNumber Then
                    cmbDiscounts.SelectedItem = level
                    Exit For
                End If
            Next
        Else
            If cmbDiscounts.Items.Count > 0 Then
                cmbDiscounts.SelectedIndex = 0
            End If
        End If

        ' Falls back to the first entry, None, whenever nothing ends up selected, for example when
        ' a stored level is not in the list.
        If cmbDiscounts.Items.Count > 0 And cmbDiscounts.SelectedIndex = -1 Then
            cmbDiscounts.SelectedIndex = 0
        End If

        Me.cmbDiscounts.Focus()

    End Sub

    Private Sub CouponChooseDiscountLevel_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' Nothing is written to the coupon unless a level is selected.
        If Me.ValidateForm() Then
            Me.Coupon.DiscountLevelNumber = DirectCast(cmbDiscounts.SelectedItem, Cyvofen.MELVAVEL.DataObjects.DiscountLevel).DiscountNumber
            ' The item is switched to multi-discount pricing with a single price carrying the
            ' level number as a decimal, tied to the concept's first price tier. For example,
            ' level 3 becomes 3D.
            Me.Coupon.Button.Item.PriceType = Cyvofen.MELVAVEL.DataObjects.Item.PriceTypes.MultiDiscountPrice
            Me.Coupon.Button.Item.Prices.Clear()
            Me.Coupon.Button.Item.Prices.Add(New Cyvofen.MELVAVEL.DataObjects.Price(1, CDec(Me.Coupon.DiscountLevelNumber), Me.Concept.GetAllPriceTiers(0).ID))

            ' Overrides are rebuilt from scratch. The chosen level is added as True, then every
            ' key from 1 to DiscountLevelCount that is not yet present is added as False.
            ' ContainsKey prevents the chosen key from being added twice, and choosing None leaves
            ' every level False.
            Me.Coupon.Button.Item.DiscountOverrides.Clear()
            If Me.Coupon.DiscountLevelNumber > 0 Then Me.Coupon.Button.Item.DiscountOverrides.Add(Me.Coupon.DiscountLevelNumber, New Cyvofen.MELVAVEL.DataObjects.ItemDiscountOverride(Me.Coupon.DiscountLevelNumber, True))
            For Counter As Integer = 1 To Cyvofen.MELVAVEL.DataObjects.DiscountTier.DiscountLevelCount
                If Not Me.Coupon.Button.Item.DiscountOverrides.ContainsKey(Counter) Then Me.Coupon.Button.Item.DiscountOverrides.Add(Counter, New Cyvofen.MELVAVEL.DataObjects.ItemDiscountOverride(Counter, False))
            Next
            Me.Coupon.Button.Item.UseDiscountOverrides = True
            Me.Coupon.ReportAsDiscount = False 'legacy Coupon - set so data objects interact with TPS correctly
        End If

    End Sub

    Private Sub SetNextPage()

        Me.NextPage = GetType(CouponSelectProject)

    End Sub

    Private Sub SetPropertiesFromResource()

        Me.Title = "Select the discount to fire when this comp button is pressed"
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.Coupon.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.Coupon.Name)
        End If

    End Sub

#End Region

#Region " Validation "

    Public Overrides Function ValidateForm() As Boolean

        Dim valid As Boolean = True
        Dim message As New StringBuilder

        Me.lblErrorMessage.Visible = False

        ' An index of -1 means no entry is selected, which is the only failing case.
        If Me.cmbDiscounts.SelectedIndex = -1 Then
            message.Append("* Please select a discount")
            Me.cmbDiscounts.Focus()
            valid = False
        End If

        Me.lblErrorMessage.Text = message.ToString
        ' The label is shown only when a message was built, so a valid form hides it.
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)

        Return valid
    End Function

#End Region

End Class
