' Wizard page that takes one numeric value for a coupon and stores it as the first price of the
' coupon's button item. The coupon, concept and wizard mode are read from the frame's session,
' which the other wizard pages share. On entry the text box is prefilled from the existing first
' price. On leave the value is validated and written as a dollar price for special-price and
' buy-X-get-Y-reduced coupons, or as a percent price for percent-off coupons. The next page also
' depends on the coupon type.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL

<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponEnterPercent

#Region " Private Properties "

    ''' <summary>
    ''' gets the concept object off of the session
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' The Coupon Object.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    ''' <summary>
    ''' The mode in which the wizard is operating.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region " Control Events "

    Private Sub CouponEnterPercent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill

        'have this page always validate
        MustValidateForm = True
        SetNextPage()

    End Sub

    Private Sub CouponEnterPercent_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResource()
        ' Recomputed on every entry so the target follows the coupon type at that moment.
        SetNextPage()

        lblErrorMessage.Visible = False

        Select Case Coupon.CouponType

            ' Only these three types prefill the box; for any other type it keeps whatever text it
            ' had. A stored price of -15 is shown as 15 because of Math.Abs.
            Case DataObjects.Coupon.CouponTypes.PercentOffExtItemOrDept, DataObjects.Coupon.CouponTypes.SpecPriceSingleItem, DataObjects.Coupon.CouponTypes.BuyXGetYReducedSingleItem
                If Coupon.Button.Item.Prices.Count > 0 Then
                    txtPercent.Text = Math.Abs(Coupon.Button.Item.Prices(0).Price)
                Else
                    txtPercent.Text = "0"
                End If
        End Select

        txtPercent.Focus()

    End Sub

    Private Sub CouponEnterPercent_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' Nothing is written when validation fails, so the coupon keeps its earlier price.
        If ValidateForm() Then
            Select Case Coupon.CouponType

                Case DataObjects.Coupon.CouponTypes.SpecPriceSingleItem, DataObjects.Coupon.CouponTypes.BuyXGetYReducedSingleItem
                    Coupon.Button.Item.PriceType = DataObjects.Item.PriceTypes.Dollar
                    ' Dollar types overwrite the first price in place when one exists, otherwise
                    ' they add one tied to the concept's first price tier.
                    If Coupon.Button.Item.Prices.Count > 0 Then
                        Coupon.Button.Item.Prices(0).Price = CDec(txtPercent.Text)
                    Else
                        Coupon.Button.Item.Prices.Add(New Price(1, CDec(txtPercent.Text), Concept.GetAllPriceTiers(0).ID))
                    End If

                Case DataObjects.Coupon.CouponTypes.PercentOffExtItemOrDept
                    Coupon.Button.Item.PriceType = DataObjects.Item.PriceTypes.Percent
                    ' Percent coupons end with exactly one price: the list is cleared before the
                    ' new entry is added.
                    Coupon.Button.Item.Prices.Clear(True)
                    Coupon.Button.Item.Prices.Add(New Price(1, CDec(txtPercent.Text), Concept.GetAllPriceTiers(0).ID))

            End Select
        End If

    End Sub

#End Region

    Private Sub SetNextPage()
        Select Case Coupon.CouponType

            ' Types not listed here leave NextPage as it was.
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.SpecPriceSingleItem, DataObjects.Coupon.CouponTypes.BuyXGetYReducedSingleItem
                NextPage = GetType(CouponEnterAmount)
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PercentOffExtItemOrDept
                NextPage = GetType(CouponSelectDiscountQualifiers)
        End Select
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Enter the discount percent"
        ' Any mode other than modify, including add, gets the adding header.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Coupon.Name)
        Else
            HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Coupon.Name)
        End If
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        ''' <summary>
        ''' the re-usable routine to validate the input fields on this form
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Dim dblValue As Decimal
        Dim result As Boolean = True
        Dim message As New System.Text.StringBuilder
        dblValue = 0

        lblErrorMessage.Visible = False

        ' Worked cases: "abc" fails parsing and gets the percent prompt; "0.9" parses but fails
        ' the lower bound; "0.95" and "100" pass; "150" passes the lower bound and fails the upper
        ' one. Parsing uses the current culture.
        If Not Decimal.TryParse(txtPercent.Text, dblValue) Then
            message.AppendLine("* Please enter a percent")
            txtPercent.Focus()
            result = False
        ElseIf CDbl(CDec(txtPercent.Text)) <= (0.9) Then

            message.AppendLine("* The amount must be greater than 1.0.")
            txtPercent.Focus()
            result = False
        End If

        ' This check runs even after a failed parse, but dblValue is then 0, so it adds no second
        ' message. 100 itself passes and 100.01 fails.
        If CDbl(dblValue) > 100 Then
            message.AppendLine(" * The amount must not be more than 100.")
            txtPercent.Focus()
            result = False
        End If

        lblErrorMessage.Text = message.ToString
        ' The label is shown only when at least one message was added, so a valid entry hides any
        ' earlier error.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)
        Return result

    End Function

End Class
