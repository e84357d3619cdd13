' Shows and edits the three values of a payment-adjustment button: a sales amount, a pay type
' number and a tip amount. These are stored as the first three prices of the button's item. The
' Button, ScreenButton, Concept and WizardMode objects are all read from the wizard frame's
' session under fixed keys, so the wizard must store them before this page is shown. On entering
' the page, the prices are loaded into the text boxes. On leaving, valid entries replace the
' item's prices, but only when a Button is present. If there is only a ScreenButton, the fields
' are read-only and nothing is saved.
<System.ComponentModel.ToolboxItem(False)> _
Public Partial Class ButtonFunctionEnterAdjustments
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Properties"

    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button() As Cyvofen.MELVAVEL.DataObjects.Button
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As Cyvofen.MELVAVEL.DataObjects.ScreenButton
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            ' Falls back to the ScreenButton's name when no Button is in the session, so one of
            ' the two must be set or this throws.
            If (Button Is Nothing) Then
                Return ScreenButton.Name
            Else
                Return Button.Name
            End If
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Events"

    Private Sub ButtonFunctionEnterAdjustment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionEnterAdjustment_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        lblErrorMessage.Visible = False
        SetPropertiesFromResource()
        If (Not (Button) Is Nothing) Then
            ' Prices are read by position (0 = amount, 1 = pay type number, 2 = tip), matching the
            ' order in which the leave handler adds them. With fewer than three prices, all fields
            ' reset to zero.
            If Button.Item.Prices.Count >= 3 Then
                txtAmount.Text = Button.Item.Prices(0).Price
                txtPayTypeNumber.Text = Convert.ToInt32(Button.Item.Prices(1).Price)
                txtTipAmount.Text = Button.Item.Prices(2).Price
            Else
                ' The Double 0.0 is converted implicitly to the string "0".
                txtAmount.Text = 0.0
                txtPayTypeNumber.Text = 0.0
                txtTipAmount.Text = 0.0
            End If
        Else
            'History Mode - Unable to modify
            If ScreenButton.Button.Item.Prices.Count >= 3 Then
                txtAmount.Text = ScreenButton.Button.Item.Prices(0).Price
                txtPayTypeNumber.Text = Convert.ToInt32(ScreenButton.Button.Item.Prices(1).Price)
                txtTipAmount.Text = ScreenButton.Button.Item.Prices(2).Price
            Else
                txtAmount.Text = 0.0
                txtPayTypeNumber.Text = 0.0
                txtTipAmount.Text = 0.0
            End If

            ' Locking the boxes matches ValidateForm and the leave handler, which both skip a page
            ' that has no Button.
            txtAmount.ReadOnly = True
            txtPayTypeNumber.ReadOnly = True
            txtTipAmount.ReadOnly = True
        End If

        SetNextPage()

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionEnterAdjustment_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' When validation fails, the item's existing prices are left unchanged.
        If ValidateForm() Then
            If (Not (Button) Is Nothing) Then
                Button.Item.PriceType = DataObjects.Item.PriceTypes.Price
                ' The three prices are rebuilt in full rather than edited, so their order always
                ' stays amount, pay type number, tip for the next page entry.
                Button.Item.Prices.Clear(True)
                ' Every price uses the ID of the concept's first price tier.
                Button.Item.Prices.Add(New Cyvofen.MELVAVEL.DataObjects.Price(1, CType(txtAmount.Text, Decimal), Concept.GetAllPriceTiers()(0).ID))
                Button.Item.Prices.Add(New Cyvofen.MELVAVEL.DataObjects.Price(2, CType(txtPayTypeNumber.Text, Decimal), Concept.GetAllPriceTiers()(0).ID))
                Button.Item.Prices.Add(New Cyvofen.MELVAVEL.DataObjects.Price(3, CType(txtTipAmount.Text, Decimal), Concept.GetAllPriceTiers()(0).ID))
            End If
        End If
    End Sub

#End Region

#Region "Methods"

    Private Sub SetNextPage()
        ' Stores the advanced-options page type in the shared session, separately from this page's
        ' own NextPage.
        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
        Me.NextPage = GetType(ButtonSelectProject)
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Enter the settings for this payment adjustment"

        'Default title to select
        Select Case Me.WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                ' The header text resource gets the button name in place of its format
                ' placeholder. Any mode other than modify uses the adding header.
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
            Case Else
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
        End Select
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        'Validate every control on form
        Dim _valid As Boolean = True
        Dim _message As New Text.StringBuilder

        ' A screen button's amounts are display-only and are not stored, so they are not checked.
        If Button Is Nothing Then Return True

        'Validate Pay Type Amount
        If (Not Me.ValidateDoubleValue(txtAmount.Text)) Then
            _message.AppendLine("* The sales amount must be a positive numeric value.")
            _valid = False
            ' Every failing field takes focus in turn, so the last one wins. For example, if both
            ' the amount and the tip fail, the tip box ends up focused.
            txtAmount.Focus()
        End If

        'Validate Pay Type Number
        If (Not Me.ValidateIntegerValue(txtPayTypeNumber.Text)) Then
            _message.AppendLine("* The POSitouch Pay type number must be positive whole number.")
            _valid = False
            txtPayTypeNumber.Focus()
        End If

        'Validate Tip Amount
        If (Not Me.ValidateDoubleValue(txtTipAmount.Text)) Then
            _message.AppendLine("* The tip amount must be a positive numberic value.")
            _valid = False
            txtTipAmount.Focus()
        End If

        'Set Message
        lblErrorMessage.Text = _message.ToString
        ' The label is shown only when at least one check added a line.
        lblErrorMessage.Visible = (_message.ToString.Length > 0)

        Return _valid
    End Function

    Private Function ValidateDoubleValue(ByVal sValue As String) As Boolean
        Dim valid As Boolean = True
        Dim iValue As Double = 0.0

        ' Parsing uses the current culture. For example, "abc" fails to parse, and "0" parses but
        ' is rejected because zero is not positive.
        If (Not Double.TryParse(sValue, iValue)) Then
            valid = False
        ElseIf (iValue <= 0.0) Then
            valid = False
        End If

        Return valid
    End Function

    Private Function ValidateIntegerValue(ByVal sValue As String) As Boolean
        Dim valid As Boolean = True
        Dim iValue As Integer = 0

        ' Whole numbers only: "1.5" fails to parse here, and "0" or "-3" are rejected as not
        ' positive.
        If (Not Integer.TryParse(sValue, iValue)) Then
            valid = False
        ElseIf (iValue <= 0) Then
            valid = False
        End If

        Return valid
    End Function

#End Region

End Class
