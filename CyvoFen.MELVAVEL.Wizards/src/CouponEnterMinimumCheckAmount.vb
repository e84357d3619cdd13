' Wizard page that collects the minimum check amount for a coupon and keeps it in the wizard
' session. It shares the session keys "CouponRef", "WizardMode" and "MinimumCheckAmount" with the
' other pages of the coupon wizard. On entry it shows the stored amount. On leave it writes the
' typed value back, but only if ValidateForm passes. The page that follows is picked from the
' coupon's type.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard


<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponEnterMinimumCheckAmount
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Me.Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Property MinimumCheckAmount() As Decimal
        Get
            Return Me.Frame.GetSession(Of Decimal)("MinimumCheckAmount")
        End Get
        Set(ByVal value As Decimal)
            Me.Frame.WizardSession("MinimumCheckAmount") = value
        End Set
    End Property


#End Region

#Region " Events "

    Private Sub CouponEnterMinimumAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        ' Seven characters is just enough for the largest accepted value, "9999.99".
        txtMinimumCheckAmount.MaxLength = 7
        ' Called here and again on page entry, so the next page always matches the coupon type in
        ' the session at that moment.
        SetNextPage()
    End Sub

    Private Sub CouponEnterMinimumAmount_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        lblErrorMessage.Visible = False
        ' The Decimal from the session is implicitly converted to text for display.
        txtMinimumCheckAmount.Text = MinimumCheckAmount
        txtMinimumCheckAmount.Focus()
        SetNextPage()
    End Sub

    Private Sub CouponEnterMinimumAmount_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            ' The text is implicitly converted back to Decimal; invalid input is never stored, so
            ' the session keeps its previous amount.
            MinimumCheckAmount = txtMinimumCheckAmount.Text
        End If

    End Sub

    Private Sub SetNextPage()
        ' Both dollar-off types go on to the amount page, and both percent types go on to the
        ' percent page. Any other coupon type leaves NextPage as it was.
        Select Case Me.Frame.GetSession(Of Coupon)("CouponRef").CouponType
            Case Coupon.CouponTypes.DollarOffPerServingMeal
                Me.NextPage = GetType(CouponEnterAmount)
            Case Coupon.CouponTypes.DollarOffWithMinimumCheckAmount
                Me.NextPage = GetType(CouponEnterAmount)
            Case Coupon.CouponTypes.PercentOff, Coupon.CouponTypes.AccountPurchasePercentDiscount
                Me.NextPage = GetType(CouponEnterPercent)
        End Select

    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Enter the minimum check amount"
        ' The header says "managing" in modify mode; any other mode is treated as adding.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Coupon.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Coupon.Name)
        End If
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        Dim errorMessageBuilder As New System.Text.StringBuilder()
        Dim result As Decimal = Nothing

        lblErrorMessage.Visible = False
        ' Text that does not parse gets only the "dollar amount" message, and none of the range
        ' checks run.
        If Decimal.TryParse(txtMinimumCheckAmount.Text, result) Then

            If System.Convert.ToDouble(CDec(txtMinimumCheckAmount.Text)) <= 0 Then
                errorMessageBuilder.AppendLine("* The amount must be greater than 0.")
                txtMinimumCheckAmount.Focus()
                valid = False

            End If
            ' A negative value also fails the check above, so "-5" shows both the "greater than 0"
            ' and the "can not be negative" messages.
            If System.Convert.ToDouble(CDec(txtMinimumCheckAmount.Text)) < 0 Then
                errorMessageBuilder.AppendLine("* The amount can not be negative.")
                txtMinimumCheckAmount.Focus()
                valid = False

            End If
            ' The upper bound is inclusive: "9999.99" passes and "10000" fails.
            If System.Convert.ToDouble(CDec(txtMinimumCheckAmount.Text)) > 9999.99 Then
                errorMessageBuilder.AppendLine("* The amount must be less than 10,000.")
                txtMinimumCheckAmount.Focus()
                valid = False
            End If
        Else
            errorMessageBuilder.AppendLine("* Please enter a dollar amount")
            txtMinimumCheckAmount.Focus()
            valid = False

        End If
        lblErrorMessage.Text = errorMessageBuilder.ToString()
        ' The label shows only when at least one message was added; the Visible reset at the start
        ' clears any earlier error.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return valid
    End Function

#End Region

End Class
