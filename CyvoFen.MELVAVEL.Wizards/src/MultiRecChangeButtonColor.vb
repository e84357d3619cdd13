' A wizard page that lists the buttons held in the shared wizard session in an editable grid,
' offers one color built from the concept's color map, and takes a bitmap number. On page enter it
' fills the grid from the session dictionary keyed by item Guid, loads the colors and picks the
' next page from the session's button type and wizard mode. On page leave it validates the bitmap
' number. If it passes, each row's edits and the selected color index are written back to the
' matching Button objects; if not, an error label shows the recorded reason.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports System.Text

<System.ComponentModel.ToolboxItem(False)> _
Public Class MultiRecChangeButtonColor
#Region " Declarations "
    ''' <summary>
    ''' Numbered from 1. ValidateForm sets one of these and the page-leave handler reads it to
    ''' choose the error text.
    ''' </summary>
    Private Enum FailureReasons
        EmptyBitmapNumber = 1
        BitmapNumberNaN = 2
        BitmapNumberLessThanZero = 3
        Other = 4
    End Enum

    ''' <summary>
    ''' Holds the reason from the last failed ValidateForm. A passing validation leaves it
    ''' unchanged, so read it only after a failure.
    ''' </summary>
    Private m_FailureReason As FailureReasons
    ''' <summary>
    ''' Filled once by ConceptColors. Its order matches the combo box items, so a combo index is
    ''' also an index into this list.
    ''' </summary>
    Private m_ConceptColors As List(Of KeyValuePair(Of System.Drawing.Color, String))

    ''' <summary>
    ''' These session-backed getters read Frame's session on every access and never cache, so values
    ''' set by earlier pages are seen here.
    ''' </summary>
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

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' Maps each button's item Guid to its Button. The grid's hidden ItemId column carries that
    ''' Guid so page leave can find the Button again.
    ''' </summary>
    Private Property ButtonItemList() As Dictionary(Of Guid, Button)
        Get
            Return Frame.WizardSession("ButtonItemsRef")
        End Get
        Set(ByVal value As Dictionary(Of Guid, Button))
            Frame.WizardSession("ButtonItemsRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Built lazily on first read. Later changes to Concept.Colors are not picked up by this page
    ''' instance.
    ''' </summary>
    Public ReadOnly Property ConceptColors() As List(Of KeyValuePair(Of System.Drawing.Color, String))
        Get
            If (m_ConceptColors Is Nothing) Then
                m_ConceptColors = GetConceptColors()
            End If

            Return (m_ConceptColors)
        End Get
    End Property
#End Region

#Region " Event Handlers "
    Private Sub MultiRecChangeButtonColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = System.Windows.Forms.DockStyle.Fill
        MustValidateForm = True
    End Sub

    Private Sub MultiRecChangeButtonColor_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The wait cursor covers table building, color loading and next-page selection, and is
        ' reset at the end of the handler.
        Cursor.Current = Cursors.WaitCursor

        ' Runs first so the title and the bitmap textbox are set before the grid is loaded.
        SetPropertiesFromResources()

        ' A new table is built on every entry, so grid edits that were not written back on leave
        ' are replaced by the session's current values.
        Dim oButtonItems As DataTable = New DataTable("ButtonItemList")

        With oButtonItems
            .Columns.Add("ButtonName")
            .Columns.Add("ButtonDescription")
            ' Typed as Int32 so the sort on ItemNumber is numeric, putting 9 before 10 instead of
            ' ordering them as text.
            .Columns.Add("ItemNumber", System.Type.GetType("System.Int32"))
            .Columns.Add("ItemName")
            .Columns.Add("ItemDescription")
            .Columns.Add("ItemId") 'this column will be hidden, only used for populating the dictionary
        End With

        With oButtonItems
            For Each oButton As Button In ButtonItemList.Values
                ' Six slots, indexes 0 to 5, one per column in the order added above; Rows.Add
                ' fills the columns by position.
                Dim oNewRow(5) As String
                oNewRow(0) = oButton.Name.ToString
                oNewRow(1) = oButton.Description.ToString
                ' The number is converted to Integer and stored into the String array; the Int32
                ' column converts it back when the row is added.
                oNewRow(2) = CInt(oButton.Item.Number.ToString)
                oNewRow(3) = oButton.Item.Name.ToString
                oNewRow(4) = oButton.Item.Description.ToString
                ' Page leave parses this text form back into a Guid to look the button up.
                oNewRow(5) = oButton.ItemID.ToString

                .Rows.Add(oNewRow)
            Next
        End With
        ' Each designer grid column is mapped to the table column of the same name.
        dgvButtonList.Columns("ButtonName").DataPropertyName = "ButtonName"
        dgvButtonList.Columns("ButtonDescription").DataPropertyName = "ButtonDescription"
        dgvButtonList.Columns("ItemNumber").DataPropertyName = "ItemNumber"
        dgvButtonList.Columns("ItemName").DataPropertyName = "ItemName"
        dgvButtonList.Columns("ItemDescription").DataPropertyName = "ItemDescription"
        dgvButtonList.Columns("ItemId").DataPropertyName = "ItemId"
        ' Bound after the names are set, so the designer's six columns take the table's values
        ' (Mono binds no column whose name is set later, and a second entry binds them anyway).
        dgvButtonList.DataSource = oButtonItems

        ' From index 5 on: the hidden ItemId column and any column binding appends after it.
        For i As Integer = 5 To dgvButtonList.Columns.Count - 1
            dgvButtonList.Columns(i).Visible = False
        Next

        ' Sorting reorders only the displayed rows. Write-back on leave matches rows by ItemId, so
        ' row order has no effect on it.
        dgvButtonList.Sort(dgvButtonList.Columns("ItemNumber"), System.ComponentModel.ListSortDirection.Ascending)

        ' Also selects index 0, the default color, so a color is preselected on every entry.
        LoadPosiColors()

        ' The next page is decided on entry from session values, before the user edits anything on
        ' this page.
        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MultiRecChangeButtonColor_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' When validation fails, nothing is written back and the user stays with the error label
        ' showing.
        If ValidateForm() Then
            For Each row As DataGridViewRow In dgvButtonList.Rows
                ' Rows whose Guid is not in the dictionary are skipped without a message.
                If ButtonItemList.ContainsKey(New Guid(row.Cells("ItemId").Value.ToString)) Then
                    Dim oCurButton As Button = ButtonItemList(New Guid(row.Cells("ItemId").Value.ToString))
                    oCurButton.Name = row.Cells("ButtonName").Value
                    oCurButton.Description = row.Cells("ButtonDescription").Value
                    ' The same combo index goes to every button. Index 0 is the default color;
                    ' later indexes follow the concept color order built by GetConceptColors.
                    oCurButton.Properties.DefaultColor = cmbPosiColors.SelectedIndex
                End If
            Next

            ' With exactly one row, the edited name is also copied to the session's Button. With
            ' several rows, that Button keeps its own name.
            If dgvButtonList.Rows.Count = 1 AndAlso Button IsNot Nothing Then
                Button.Name = dgvButtonList.Rows(0).Cells("ButtonName").Value
            End If
            ' This line runs only after ValidateForm passed, which accepts only whole numbers.
            ' MaxLength 3 caps the value at 999.
            If Button IsNot Nothing Then
                Button.BitmapNumber = CInt(txtBitmapNumber.Text)
            End If

            lblErrorMessage.Visible = False
        Else
            ' Each listed reason makes the label visible and sets its matching text.
            Select Case m_FailureReason
                Case FailureReasons.EmptyBitmapNumber
                    lblErrorMessage.Visible = True
                    lblErrorMessage.Text = "BitmapNumber TextBox must not be empty.  Please enter a number (""0"" if not assigned)."
                Case FailureReasons.BitmapNumberNaN
                    lblErrorMessage.Visible = True
                    lblErrorMessage.Text = "BitmapNumber must be numeric."
                Case FailureReasons.BitmapNumberLessThanZero
                    lblErrorMessage.Visible = True
                    lblErrorMessage.Text = "BitmapNumber must be ""0"" or greater."

            End Select
        End If
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' In modify mode the header uses Button, then Coupon, then ScreenButton, whichever is found
    ''' first. Other modes use the Button's name.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Title = "Set the button names, descriptions, and color"

        If (WizardMode = WizardUtilities.WizardMode.WizardModify) Then
            If Button IsNot Nothing Then
                HeaderTitle = String.Format("Managing '{0}'", Button.Name)
            ElseIf Coupon IsNot Nothing Then
                HeaderTitle = "Managing"
            Else
                HeaderTitle = String.Format("Managing '{0}'", ScreenButton.Name)
            End If
        Else
            HeaderTitle = String.Format("Adding '{0}'", Button.Name)
        End If

        ' The bitmap number is loaded only when a Button is in the session; otherwise the textbox
        ' keeps its current text.
        If (Not Button Is Nothing) Then
            txtBitmapNumber.Text = Button.BitmapNumber.ToString
        End If
    End Sub

    Public Sub LoadPosiColors()
        ' Cleared first so repeated page entries don't add the colors twice.
        cmbPosiColors.Items.Clear()
        For Each oColorCombo As KeyValuePair(Of System.Drawing.Color, String) In ConceptColors
            cmbPosiColors.Items.Add(New TorreTo.Shell.POSButtonComboBox.POSButtonComboItem( _
            oColorCombo.Key, oColorCombo.Value))
        Next
        ' GetConceptColors always adds the default color first, so the list has at least one item
        ' to select.
        cmbPosiColors.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Gets the list of default values that will be added to the Concept.Colors
    ''' </summary>
    ''' <returns>List of KeyValuePairs</returns>
    ''' <remarks>
    ''' The first color in the list should be the default color in the first menu event of each menu
    ''' </remarks>
    Private Function GetConceptColors() As List(Of KeyValuePair(Of System.Drawing.Color, String))
        ' Result order is the default color at index 0, then one entry per concept color sorted by
        ' ConceptColorNumber. For example, concept colors numbered 2 and 1 that map to POS colors
        ' 7 and 3 give [default, POS 3, POS 7].
        Dim oReturn As New Generic.List(Of KeyValuePair(Of System.Drawing.Color, String))

        ''make sure the first color in the list is in fact the default
        Dim oDefaultColor As System.Drawing.Color = POSiButtonColors.ToArray()(0)
        ' First throws when nothing matches. The default color is taken from the same collection,
        ' so a match exists here.
        Dim oBaseColor As KeyValuePair(Of System.Drawing.Color, String) = _
            (From color In POSiButtonColors.ToDictionary _
            Where color.Key.Equals(oDefaultColor)).First

        oReturn.Add(oBaseColor)

        ' POSColorNumber is used directly as an index into POSiButtonColors, so it must fall
        ' within that collection's range.
        For Each oConceptColor As ColorMap In (From cm In Concept.Colors Order By cm.ConceptColorNumber)
            Dim oPOSColor As System.Drawing.Color = _
                POSiButtonColors.ToArray()(oConceptColor.POSColorNumber)

            ' Finds the first entry whose color equals the mapped one, which supplies its display
            ' name.
            Dim oColor As KeyValuePair(Of System.Drawing.Color, String) = _
                (From color In POSiButtonColors.ToDictionary _
                Where color.Key.Equals(oPOSColor)).First

            oReturn.Add(oColor)
        Next

        Return oReturn
    End Function

    Private Sub cmdCapsAllButtons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapsAllButtons.Click
        For Each row As DataGridViewRow In dgvButtonList.Rows
            ' Only the grid cells change here. The buttons receive the uppercased names when the
            ' page is left and validation passes.
            row.Cells("ButtonName").Value = UCase(row.Cells("ButtonName").Value)
        Next
    End Sub

    ''' <summary>
    ''' Override the ValidateForm method and add code to validate the screen items
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        ' The checks run in order and the first failing one records its reason. The string builder
        ' is not used for the result.
        Dim IsValid As Boolean = True
        Dim sbErrorMessage As New StringBuilder

        ''check to make sure the bitmap number is given, numeric, and not negative.
        If txtBitmapNumber.Text.Length = 0 Then
            m_FailureReason = FailureReasons.EmptyBitmapNumber
            IsValid = False
        ElseIf Not IsValidBitmapNumber(txtBitmapNumber.Text) Then
            m_FailureReason = FailureReasons.BitmapNumberNaN
            IsValid = False
        ElseIf CInt(txtBitmapNumber.Text) < 0 Then
            m_FailureReason = FailureReasons.BitmapNumberLessThanZero
            IsValid = False
        End If

        Return IsValid
    End Function

    ''' <summary>
    ''' Rules to validate bitmap numbers.
    ''' </summary>
    ''' <param name="StringToValidate"></param>
    Private Function IsValidBitmapNumber(ByVal StringToValidate As Object) As Boolean
        Dim iParsed As Integer
        ' TryParse accepts whole numbers with an optional sign. Text such as "12.5" or "abc"
        ' fails. The parsed value is discarded.
        Return Integer.TryParse(CStr(StringToValidate), iParsed)
    End Function

    ''' <summary>
    ''' The language check runs first: more than one active language on a non-coupon button goes to
    ''' the language text page before any type-based choice.
    ''' </summary>
    Private Sub SetNextPage()
        'Choose the next page from the active languages and the button type

        If Concept.Languages.GetActive.Count > 1 And Coupon Is Nothing Then
            'Currently we don't support multiple languages for coupons
            NextPage = GetType(ButtonEnterLanguageText)
            Return
        Else
            ' The button type comes from its own session key, not from the Button object.
            Select Case Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
                Case Button.ButtonTypes.Tax
                    NextPage = GetType(ButtonChooseTaxType)

                Case Button.ButtonTypes.Modifier
                    NextPage = GetType(ButtonChooseModifierType)

                Case Button.ButtonTypes.ModifierFunction
                    If WizardMode = WizardUtilities.WizardMode.WizardModify Then
                        ' ModifierFunction values not listed here leave NextPage as it was.
                        Select Case ButtonProperties.ModifierFunction
                            Case ButtonProperties.ModifierFunctions.CustomerCount, _
                                        ButtonProperties.ModifierFunctions.MerchandiseMemo
                                NextPage = GetType(ButtonFunctionChooseMemoOption)
                            Case ButtonProperties.ModifierFunctions.KitchenPrinter1, _
                                        ButtonProperties.ModifierFunctions.KitchenPrinter2, _
                                        ButtonProperties.ModifierFunctions.InfoPrinter
                                NextPage = GetType(ButtonSelectProject)
                            Case ButtonProperties.ModifierFunctions.PrepSelection
                                NextPage = GetType(ButtonSelectPrepSequence)
                            Case ButtonProperties.ModifierFunctions.Ordering
                                NextPage = GetType(ButtonFunctionChooseOrdering)
                        End Select

                    Else
                        NextPage = GetType(ButtonFunctionSelectModifierFunctionType)
                    End If

                Case Button.ButtonTypes.Function
                    ' Function buttons treat copy mode the same as modify mode. ModifierFunction
                    ' buttons check only for modify mode.
                    If WizardMode = WizardUtilities.WizardMode.WizardModify OrElse _
                                WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                        Select Case ButtonProperties.FunctionType
                            Case ButtonProperties.FunctionTypes.GiftCardBalanceInquiry, _
                                        ButtonProperties.FunctionTypes.GiftCardRedemption
                                NextPage = GetType(ButtonFunctionChooseGiftCardOptions)
                            Case ButtonProperties.FunctionTypes.AddOrChangeSecurityPass, _
                                        ButtonProperties.FunctionTypes.CashierClockIn, _
                                        ButtonProperties.FunctionTypes.CashierClockOut, _
                                        ButtonProperties.FunctionTypes.LockStation
                                ' Stores the page that should follow the project selection page
                                ' for these function types.
                                Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
                                NextPage = GetType(ButtonSelectProject)
                            Case ButtonProperties.FunctionTypes.ChangeSeat
                                ' ChangeSeat goes to project selection when no Button is in the
                                ' session, and to the action page otherwise.
                                If Button Is Nothing Then
                                    NextPage = GetType(ButtonSelectProject)
                                Else
                                    NextPage = GetType(ButtonModifierSelectAction)
                                End If
                            Case ButtonProperties.FunctionTypes.GotoMenu
                                NextPage = GetType(ButtonFunctionSelectMenu)
                            Case ButtonProperties.FunctionTypes.GotoScreen
                                NextPage = GetType(ButtonFunctionSelectScreen)
                            Case ButtonProperties.FunctionTypes.MerchandisePriceLookup
                                NextPage = GetType(ButtonFunctionEnterTimedPrice)
                            Case ButtonProperties.FunctionTypes.PriceAdjustment
                                NextPage = GetType(ButtonFunctionEnterAdjustments)
                            Case ButtonProperties.FunctionTypes.SwitchToStaffBreakOut, _
                                        ButtonProperties.FunctionTypes.SwitchToStaffToSelf
                                NextPage = GetType(ButtonFunctionChooseTimeOptions)
                            Case ButtonProperties.FunctionTypes.TaxExemptNumber
                                NextPage = GetType(ButtonFunctionSelectPriceLevel)
                            Case ButtonProperties.FunctionTypes.Receipt
                                NextPage = GetType(ButtonChoosePrintOptions)
                        End Select
                    Else
                        NextPage = GetType(ButtonFunctionSelectType)
                    End If

                Case Else
                    ' Any other button type goes straight to the save page.
                    NextPage = GetType(ButtonSaveExit)
            End Select
        End If

    End Sub
#End Region

End Class
