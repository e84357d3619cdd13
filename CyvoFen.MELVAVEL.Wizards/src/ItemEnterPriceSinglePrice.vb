' A wizard page that sets a single price for the item held in the frame's session. On entry it
' reads the item and the wizard mode from the session and sets the header. It then loads the
' item's price into the text box and chooses the next page. On leave, ValidateForm gates the
' write, which replaces the item's prices with one new price tied to the concept's first price
' tier. The manage-prices button leaves this flow for the tier-option page.
Imports CyvoFen.MELVAVEL.DataObjects


<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemEnterPriceSinglePrice

#Region " Properties "
    ''' <summary>
    ''' Each access reads "ItemRef" from the session again, so every use sees whatever item the
    ''' session holds at that moment.
    ''' </summary>
    Private ReadOnly Property Item() As Item
        Get
            Return Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

#Region " Page Events "
    Private Sub ItemEnterPriceSinglePrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
    End Sub

    Private Sub ItemEnterPriceSinglePrice_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter

        Title = "Set up price"
        lblErrorMessage.Visible = False
        cmdManagePrices.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48


        ' In modify or multi-record mode the header says Managing only when the concept already
        ' has items; an empty concept, like add mode, gets Adding.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Or WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            If Frame.GetSession(Of Concept)("ConceptRef").Items.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", Item.Name)
            Else
                HeaderTitle = String.Format("Adding '{0}'", Item.Name)
            End If
        Else
            HeaderTitle = String.Format("Adding '{0}'", Item.Name)
        End If

        ' The price must be loaded before Prices(0) is read. With no prices the box shows 0.
        Item.LoadSinglePrice()

        If Item.Prices.Count > 0 Then
            txtItemNumber.Text = Item.Prices(0).Price
        Else
            txtItemNumber.Text = CDbl(0)
        End If
        ' Multi-record change and the "PricesOnly" flag both go straight to save-and-exit.
        ' Otherwise the item's discount-override setting chooses between entering discounts and
        ' viewing the discount tiers.
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            NextPage = GetType(Wizards.ItemSaveExit)
        Else
            If Frame.WizardSession("PricesOnly") = True Then
                NextPage = GetType(Wizards.ItemSaveExit)
            Else
                If Item.UseDiscountOverrides = True Then
                    NextPage = GetType(Wizards.ItemEnterDiscounts)
                Else
                    NextPage = GetType(Wizards.ItemViewDiscountTiers)
                End If
            End If
        End If


        ' The button is hidden in multi-record and add modes and shown in the remaining modes.
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            cmdManagePrices.Visible = False
        Else
            If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") <> WizardUtilities.WizardMode.WizardAdd Then
                cmdManagePrices.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48
            Else
                cmdManagePrices.Visible = False
            End If
        End If
    End Sub
#End Region

    Private Sub ItemEnterPriceSinglePrice_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' Invalid input leaves the item's existing prices untouched. Valid input clears them and
        ' adds one Price carrying the parsed amount and the ID of the first entry from
        ' GetAllPriceTiers.
        If ValidateForm() = True Then
            With Me.Item
                .Prices.Clear(True)
                .Prices.Add(New Price(1, CDec(Me.txtItemNumber.Text), Frame.GetSession(Of Concept)("ConceptRef").GetAllPriceTiers()(0).ID))
            End With
        End If
    End Sub

#Region " Button Clicks "
    Private Sub cmdManagePrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManagePrices.Click
        Frame.Go(GetType(Wizards.ItemSelectPriceTierOption))
    End Sub
#End Region


#Region "Page Methods"


    ''' <summary>
    ''' The checks run in order: empty, then numeric, then range. Only the first failing check adds
    ''' a message, so at most one line shows. The bounds are inclusive: 10000 passes and 10000.01
    ''' fails. The label is hidden when there is no message.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim _pass As Boolean = True
        Dim _error As New Text.StringBuilder

        If txtItemNumber.Text.Trim.Length = 0 Then
            _error.AppendLine("* Price is required")
            _pass = False
            txtItemNumber.Focus()
        Else

            Dim iValue As Decimal = Decimal.Zero
            Dim IsNumeric As Boolean = Decimal.TryParse(txtItemNumber.Text, iValue)

            If IsNumeric = False Then
                _error.AppendLine("* Price must be numeric.")
                _pass = False
                txtItemNumber.Focus()
            Else

                If Decimal.Parse(txtItemNumber.Text) > 10000 Or Decimal.Parse(txtItemNumber.Text) < -10000 Then
                    _error.AppendLine("* Price must be between -10,000 and 10,000.")
                    _pass = False
                    txtItemNumber.Focus()
                End If

            End If
        End If

        lblErrorMessage.Text = _error.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return _pass
    End Function
#End Region

End Class
