' Collects a button's name, description, bitmap number and default cell color for one of three
' targets, a coupon, a plain button or a screen button, chosen by which objects earlier pages left
' in the wizard session. On page enter it copies the target's current values into the text boxes
' and color control, then decides which page comes next. On page leave it writes the edited values
' back into the same session objects. Every session property re-reads its key from the frame on
' each access, so the branch taken always reflects what the session holds at that moment. Load
' turns on form validation, and ValidateForm checks the bitmap text that the leave handler
' converts with CInt.
Imports TorreTo.Shell.Wizard
Imports System.Text
Imports System.Globalization
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities

Public Class ButtonItemButtonEnterDescription

#Region " Private Members "

    ''' <summary>
    ''' Decides whether name edits should be mirrored into the description. It is set by the
    ''' description's TextChanged handler and read by the name's TextChanged handler.
    ''' </summary>
    Private m_CanChangeButtonDescription As Boolean = False

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Default Constructor
    ''' - InitializeComponent() call is required for design time support.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' This method is required for Windows Form Designer support.
        Me.InitializeComponent()
    End Sub

#End Region

#Region " Dependent Sessions "

    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            Return Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    ''' <summary>
    ''' The setter replaces the object stored under "ButtonPropertiesRef". Later reads, such as the
    ''' cell color on enter and leave, then work on whatever object was stored last.
    ''' </summary>
    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    Private ReadOnly Property WizardMode() As WizardMode
        Get
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' Builds the color choices. The first entry is the color at index 0 of POSiButtonColors,
    ''' followed by one entry per concept color in ConceptColorNumber order, each found by using its
    ''' POSColorNumber as an index. For example, concept colors numbered 1 and 2 with POS numbers 5
    ''' and 3 give [color 0, color 5, color 3]. Each color found is then matched back to its
    ''' dictionary entry so the display string travels with it.
    ''' </summary>
    Private Function GetConceptColors() As List(Of KeyValuePair(Of Color, String))
        Dim entry As KeyValuePair(Of Color, String)
        Dim tmpColor As Color
        Dim retdata As New List(Of KeyValuePair(Of Color, String))
        tmpColor = POSiButtonColors.ToArray(0)
        entry = POSiButtonColors.ToDictionary().Where(Function(c) c.Key.Equals(tmpColor)).First()
        retdata.Add(entry)
        ' POSColorNumber must be a valid index into POSiButtonColors, otherwise ToArray(...)
        ' throws before the list is returned.
        For Each ConceptColor In Concept.Colors.OrderBy(Function(x) x.ConceptColorNumber).ToArray
            tmpColor = POSiButtonColors.ToArray(ConceptColor.POSColorNumber)
            entry = POSiButtonColors.ToDictionary().Where(Function(c) c.Key.Equals(tmpColor)).First()
            retdata.Add(entry)
        Next
        Return retdata
    End Function
#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Runs once, so the color list is built from the concept present at load time and is not
    ''' rebuilt on later page entries.
    ''' </summary>
    Private Sub ButtonItemButtonEnterDescription_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        buttonConfig.ConceptColors = GetConceptColors()
        Me.MustValidateForm = True
    End Sub

    ''' <summary>
    ''' The branches are tested in order: a Button without a Coupon, then any Coupon (even if a
    ''' Button is also present), otherwise the ScreenButton. The ScreenButton case assumes that
    ''' session value is set.
    ''' </summary>
    Private Sub ButtonItemButtonEnterDescription_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResources()
        lblErrorMessage.Visible = False

        If (Button IsNot Nothing) AndAlso (Coupon Is Nothing) Then
            'Managing or Adding button
            If Button.ID = Guid.Empty Then
                SetButtonName(Button.Item.Name)
            Else
                'Managing Button used
                SetButtonName(Button.Name)
                txtButtonDescription.Text = [Button].Description
            End If
            txtButtonDescription.ReadOnly = False

        ElseIf Coupon IsNot Nothing Then

            ' Only the presence of the key is tested; its value is never read.
            If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
                'We are converting a SEC/HOC to a HCP.  Default to the original name/description
                SetButtonName(Coupon.Name)
                txtButtonDescription.Text = Coupon.Button.Description

            Else
                'Managing or Adding Coupon
                Select Case WizardMode
                    Case WizardUtilities.WizardMode.WizardAdd
                        SetButtonName(Coupon.Button.Item.Name)
                        txtButtonDescription.Text = Coupon.Button.Item.Description

                    Case WizardUtilities.WizardMode.WizardCopy
                        SetButtonName(Coupon.Name)
                        txtButtonDescription.Text = Coupon.Description

                    Case WizardUtilities.WizardMode.WizardModify
                        SetButtonName(Coupon.Name)
                        txtButtonDescription.Text = Coupon.Button.Description

                End Select
            End If
            txtButtonDescription.ReadOnly = False

        Else
            'Modifying ScreenButton
            txtButtonName.Text = ScreenButton.Name
            txtButtonDescription.Text = ScreenButton.Button.Description
            ' Read-only because the leave handler never writes the description back to a screen
            ' button.
            txtButtonDescription.ReadOnly = True
            ' Points the session's ButtonProperties at the screen button's own object, so the
            ' color read below and the color saved on leave both act on that object.
            ButtonProperties = ScreenButton.ButtonProperties
        End If

        ' ButtonProperties must already be in the session for the button and coupon branches; only
        ' the screen-button branch sets it here.
        buttonConfig.CellColor = ButtonProperties.DefaultColor

        ' Next-page routing is recomputed on every entry, after the session values above have been
        ' read.
        SetNextPage()
        'Turn off the wait cursor
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Tests Coupon first, while the enter handler tests Button-without-Coupon first. For the same
    ''' session contents both handlers reach the matching branch. With a coupon, a Button that is
    ''' present gets only its name updated, not its description or bitmap.
    ''' </summary>
    Private Sub ButtonItemButtonEnterDescription_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        'Save the name & description
        If Coupon IsNot Nothing Then
            'Coupon wizard
            Coupon.Button.BitmapNumber = CInt(txtBitmapNumber.Text)
            Coupon.Name = txtButtonName.Text
            Coupon.Description = txtButtonDescription.Text
            Coupon.Button.Name = txtButtonName.Text
            Coupon.Button.Description = txtButtonDescription.Text
            ButtonProperties.DefaultColor = buttonConfig.CellColor
            If Button IsNot Nothing Then
                Button.Name = txtButtonName.Text
            End If
        ElseIf Button IsNot Nothing Then
            'If Button is not nothing then it is a button wizard and NOT a sub/accum wizard
            Button.BitmapNumber = CInt(txtBitmapNumber.Text)
            Button.Name = txtButtonName.Text
            Button.Description = txtButtonDescription.Text
            ButtonProperties.DefaultColor = buttonConfig.CellColor
        Else
            'ScreenButton wizard
            ScreenButton.Button.BitmapNumber = CInt(txtBitmapNumber.Text)
            ScreenButton.Name = txtButtonName.Text
            ScreenButton.ButtonProperties.DefaultColor = buttonConfig.CellColor
        End If
    End Sub

    ''' <summary>
    ''' Sets the page title and header, then fills the bitmap box using the same Button, Coupon,
    ''' ScreenButton priority as the leave handler.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Title = "Set the button name, description, and color"

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            If (Button IsNot Nothing) Then
                HeaderTitle = String.Format("Managing '{0}'", Button.Name)
            ElseIf (Coupon IsNot Nothing) Then
                ' A coupon header carries no name, unlike the button and screen-button headers.
                HeaderTitle = "Managing"
            Else
                HeaderTitle = String.Format("Managing '{0}'", ScreenButton.Name)
            End If
        Else
            HeaderTitle = "Adding a new Button"
        End If

        ' The bitmap field is filled from the Button session, or else from the coupon's or
        ' screen button's button.
        If Button IsNot Nothing Then
            txtBitmapNumber.Text = Button.BitmapNumber.ToString
        ElseIf Coupon IsNot Nothing Then
            txtBitmapNumber.Text = Coupon.Button.BitmapNumber.ToString
        Else
            txtBitmapNumber.Text = ScreenButton.Button.BitmapNumber.ToString
        End If

    End Sub

    ''' <summary>
    ''' Limits defaulted names to 16 characters, so a 20-character item name keeps only its first
    ''' 16. The screen-button path assigns its name directly and is not limited.
    ''' </summary>
    Private Sub SetButtonName(ByVal strName As String)
        If (strName.Length > 16) Then
            txtButtonName.Text = strName.Substring(0, 16)
        Else
            txtButtonName.Text = strName
        End If
    End Sub

    ''' <summary>
    ''' Only in Add or Copy mode, copies the name into the description while the description is
    ''' empty or still marked as following the name. For example, typing "Fries" as the name sets
    ''' the description to "Fries". That assignment happens while the description box is unfocused,
    ''' so the flag stays true and later name edits keep being mirrored.
    ''' </summary>
    Private Sub txtButtonName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtButtonName.TextChanged
        If WizardMode = WizardUtilities.WizardMode.WizardAdd OrElse WizardMode = WizardUtilities.WizardMode.WizardCopy Then
            If (txtButtonDescription.Text.Length = 0) Or m_CanChangeButtonDescription = True Then
                txtButtonDescription.Text = txtButtonName.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' A change made while the description box is unfocused (a programmatic one) allows mirroring.
    ''' A change typed while it has focus stops mirroring until the box is emptied again, since
    ''' clearing the box always re-enables it.
    ''' </summary>
    Private Sub txtButtonDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtButtonDescription.TextChanged
        If Not txtButtonDescription.Focused Then
            m_CanChangeButtonDescription = True
        Else
            m_CanChangeButtonDescription = False
        End If

        If txtButtonDescription.Text.Length = 0 Then
            m_CanChangeButtonDescription = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the session coupon's ID and the typed name to thisCoupon.Compare and returns that
    ''' result unchanged.
    ''' </summary>
    Private Function CouponHasSameName(ByVal thisCoupon As Coupon) As Boolean
        Return thisCoupon.Compare(Coupon.ID, txtButtonName.Text)
    End Function

    ''' <summary>
    ''' Collects every error message rather than stopping at the first one. Each failing check moves
    ''' focus, so the last failing check that calls Focus keeps it. The name and description are
    ''' trimmed first, so whitespace alone counts as empty.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        ValidateForm = True

        Dim sError As New StringBuilder
        lblErrorMessage.Text = String.Empty
        If txtButtonName.Text.Trim.Length < 1 Then
            sError.AppendLine("* Button name is required.")
            txtButtonName.Focus()
            ValidateForm = False
        End If
        If txtButtonDescription.Text.Trim.Length < 1 Then
            sError.AppendLine("* Button description is required.")
            txtButtonDescription.Focus()
            ValidateForm = False
        End If

        ' The bitmap checks form an ElseIf chain, so only the first failing check is reported. For
        ' example, "abc" reports invalid, while "-5" parses and then fails the "0 or greater"
        ' check.
        If txtBitmapNumber.Text.Length = 0 Then
            'SCR #14272 make error more meaningful
            sError.AppendLine("* Bitmap Number TextBox must not be empty.")
            txtBitmapNumber.Focus()
            ValidateForm = False
        ElseIf Not IsValidBitmapNumber(txtBitmapNumber.Text) Then
            'SCR #14272 make error more meaningful
            sError.AppendLine("* Bitmap Number must be a valid number.")
            ValidateForm = False
        ElseIf CInt(txtBitmapNumber.Text) < 0 Then
            'SCR #14272 make error more meaningful
            sError.AppendLine("* Bitmap Number must be ""0"" or greater.")
            ValidateForm = False
        End If


        lblErrorMessage.Text = sError.ToString
        ' The label stays hidden when the builder is empty, that is, when every check passed.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

    End Function

    ''' <summary>
    ''' The parameter is untyped and is converted with CStr. Thousands separators of the current
    ''' culture are accepted, along with the leading sign and whitespace allowed by
    ''' NumberStyles.Integer.
    ''' </summary>
    Private Function IsValidBitmapNumber(ByVal StringToValidate) As Boolean
        Dim result As Integer
        Return Integer.TryParse(CStr(StringToValidate), NumberStyles.Integer Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, result)
    End Function

    Private Sub SetNextPage()
        ' Any non-coupon target in a concept with more than one active language goes to the
        ' language text page, whatever its button type. And evaluates both sides, so Concept must
        ' be present even for coupons.
        If Concept.Languages.GetActive.Count > 1 And Coupon Is Nothing Then
            Me.NextPage = GetType(ButtonEnterLanguageText)
        
        ElseIf Coupon IsNot Nothing Then
            Select Case Coupon.CouponType
                Case Coupon.CouponTypes.Frequency, Coupon.CouponTypes.SECHOC
                    ' With several active languages the coupon is stored as "DeployableObjectRef"
                    ' and the page it would normally reach is stored under "NextPage" before
                    ' routing to the language string page.
                    If Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.GetActive.Count > 1 Then
                        Me.Frame.WizardSession("DeployableObjectRef") = Coupon
                        Me.Frame.WizardSession("NextPage") = GetType(CouponChooseCouponAccess)
                        Me.NextPage = GetType(LanguageEnterLanguageString)
                    Else
                        Me.NextPage = GetType(CouponChooseCouponAccess)
                    End If

                Case Coupon.CouponTypes.Competitive
                    If Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.GetActive.Count > 1 Then
                        Me.Frame.WizardSession("DeployableObjectRef") = Coupon
                        Me.Frame.WizardSession("NextPage") = GetType(CouponEnterCompQuantity)
                        Me.NextPage = GetType(LanguageEnterLanguageString)
                    Else
                        Me.NextPage = GetType(CouponEnterCompQuantity)
                    End If

                ' Pricebook coupons assign no page, so NextPage keeps whatever value it already
                ' had.
                Case Coupon.CouponTypes.Pricebook

                Case Else
                    If Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.GetActive.Count > 1 Then
                        Me.Frame.WizardSession("DeployableObjectRef") = Coupon
                        Me.Frame.WizardSession("NextPage") = GetType(CouponChooseCouponAccess)
                        Me.NextPage = GetType(LanguageEnterLanguageString)
                    Else
                        Me.NextPage = GetType(CouponChooseCouponAccess)
                    End If
            End Select

        Else
            ' The button type comes from its own session key, "ButtonType", not from the Button
            ' object.
            Select Case Me.Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
                Case Button.ButtonTypes.ITEM
                    Me.NextPage = GetType(ButtonChooseTaxType)
                Case Button.ButtonTypes.MODIFIER
                    Me.NextPage = GetType(ButtonChooseModifierType)
                Case Button.ButtonTypes.MODIFY
                    ' Modify and Copy differ only for Remove, Replace and Size: Modify goes to
                    ' project selection, Copy goes to the item multiplier page. A modifier
                    ' function not listed here leaves NextPage unchanged.
                    If WizardMode = WizardUtilities.WizardMode.WizardModify Then
                        Select Case ButtonProperties.ModifierFunction
                            Case ButtonProperties.ModifierFunctions.Forcemod, ButtonProperties.ModifierFunctions.Excludemod
                                Me.NextPage = GetType(ButtonFunctionChooseMemoOption)
                            Case ButtonProperties.ModifierFunctions.Remove, ButtonProperties.ModifierFunctions.Replace, ButtonProperties.ModifierFunctions.Size
                                Me.NextPage = GetType(ButtonSelectProject)
                            Case ButtonProperties.ModifierFunctions.ConvertDefiniteRuleToPlain
                                Me.NextPage = GetType(ButtonChooseModifierType)
                            Case ButtonProperties.ModifierFunctions.Add
                                Me.NextPage = GetType(ButtonFunctionChooseOrdering)
                        End Select
                    Else
                        ' Add mode always starts by choosing the modifier function type, because
                        ' no function has been chosen yet.
                        If WizardMode = WizardUtilities.WizardMode.WizardAdd Then
                            Me.NextPage = GetType(ButtonFunctionSelectModifierFunctionType)
                        Else
                            Select Case ButtonProperties.ModifierFunction
                                Case ButtonProperties.ModifierFunctions.Forcemod, ButtonProperties.ModifierFunctions.Excludemod
                                    Me.NextPage = GetType(ButtonFunctionChooseMemoOption)
                                Case ButtonProperties.ModifierFunctions.Remove, ButtonProperties.ModifierFunctions.Replace, ButtonProperties.ModifierFunctions.Size
                                    Me.NextPage = GetType(ButtonFunctionChooseItemMultiplier)
                                Case ButtonProperties.ModifierFunctions.ConvertDefiniteRuleToPlain
                                    Me.NextPage = GetType(ButtonChooseModifierType)
                                Case ButtonProperties.ModifierFunctions.Add
                                    Me.NextPage = GetType(ButtonFunctionChooseOrdering)
                            End Select
                        End If
                    End If


                Case Button.ButtonTypes.FUNCTION
                    ' Only Modify and Copy route by the existing function type; Add goes to the
                    ' function type selection page first.
                    If WizardMode = WizardUtilities.WizardMode.WizardModify OrElse WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                        Select Case ButtonProperties.FunctionType
                            Case ButtonProperties.FunctionTypes.ActivateGiftCard, ButtonProperties.FunctionTypes.DeactivateGiftCard
                                Me.NextPage = GetType(ButtonFunctionChooseGiftCardOptions)
                            ' These types also store "ButtonNextPage" as the save page, to be used
                            ' once the project has been selected.
                            Case ButtonProperties.FunctionTypes.DsrProjectFilter, ButtonProperties.FunctionTypes.EmployeeProjectFilter, ButtonProperties.FunctionTypes.EndOfMealPeriod, ButtonProperties.FunctionTypes.ExcludeSelectiveCouponsModifier
                                Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
                                Me.NextPage = GetType(ButtonSelectProject)
                            Case ButtonProperties.FunctionTypes.ModifierDefaults
                                ' A ModifierDefaults button goes to action selection; without a
                                ' Button session, that is for a coupon or screen button, it goes
                                ' to project selection instead.
                                If Button IsNot Nothing Then
                                    Me.NextPage = GetType(ButtonModifierSelectAction)
                                Else
                                    Me.NextPage = GetType(ButtonSelectProject)
                                End If
                            Case ButtonProperties.FunctionTypes.Menu
                                Me.NextPage = GetType(ButtonFunctionSelectMenu)
                            Case ButtonProperties.FunctionTypes.Screen
                                Me.NextPage = GetType(ButtonFunctionSelectScreen)
                            Case ButtonProperties.FunctionTypes.TimedPricing
                                Me.NextPage = GetType(ButtonFunctionEnterTimedPrice)
                            Case ButtonProperties.FunctionTypes.AdjustmentSetIDAdd, ButtonProperties.FunctionTypes.AdjustmentSetIDRemove
                                Me.NextPage = GetType(ButtonFunctionEnterAdjustments)
                            Case ButtonProperties.FunctionTypes.OrderHoldOff, ButtonProperties.FunctionTypes.OrderHoldOn
                                Me.NextPage = GetType(ButtonFunctionChooseTimeOptions)
                            Case ButtonProperties.FunctionTypes.DynamicPriceSwitch
                                Me.NextPage = GetType(ButtonFunctionSelectPriceLevel)
                            Case ButtonProperties.FunctionTypes.PrintOptions
                                Me.NextPage = GetType(ButtonChoosePrintOptions)
                            ' Unlisted function types leave NextPage at its previous value.
                            Case Else
                                'Do nothing
                        End Select
                    Else
                        Me.NextPage = GetType(ButtonFunctionSelectType)
                    End If
                ' Any other button type has no further setup and goes straight to the save page.
                Case Else
                    Me.NextPage = GetType(ButtonSaveExit)
            End Select
        End If
    End Sub

#End Region

End Class
