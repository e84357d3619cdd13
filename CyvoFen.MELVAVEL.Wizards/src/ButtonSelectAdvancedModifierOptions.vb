''' <summary>Control for setting the advanced modifier options for an item</summary>
<System.ComponentModel.ToolboxItem(False)>
Public Partial Class ButtonSelectAdvancedModifierOptions
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Form Events"

    ''' <summary>Handles the load event of this user control</summary>
    ''' <remarks>This handler sets the wizard page dock to fill and that form needs
    ''' to be validated before moving on to the next page in the wizard</remarks>
    Private Sub ButtonSelectAdvancedModifierOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

    End Sub

    ''' <summary>Handles the wizard page enter event of this user control</summary>
    ''' <remarks>This handler will set the page and wizard titles and
    ''' binds objects against the GUI</remarks>
    Private Sub ButtonSelectAdvancedModifierOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'Set the wait cursor
        Cursor.Current = Cursors.WaitCursor

        'Set the title of the page
        Me.Title = "Advanced button properties (optional)"

        'Set the title of the wizard based on the wizard mode and the button reference
        Dim mode As WizardUtilities.WizardMode = Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")

        'Modify wizard
        If mode = WizardUtilities.WizardMode.WizardModify Then

            'Modifying a menu item?
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") IsNot Nothing Then
                ' ButtonRef takes precedence. ScreenButtonRef is used only when no ButtonRef is in
                ' the session.
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef"))
            Else
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef"))
            End If

            'Add wizard
        Else
            'Adding a menu item?
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") IsNot Nothing Then
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef"))
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef"))
            End If
        End If

        ' IF CONCEPT IS 64x THEN CHANGE LABELS
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").ExportCoversPre64x Then

            ' This range must match the one ValidateForm checks under the same flag. The designer
            ' text holds the -10.0 through 10.0 range used otherwise.
            lblHowManyCoversDoesThisItemAddToCoverCount.Text = "Enter the amount of covers this item will add to the cover count (-12.5 through 12.5)"

        End If

        'Object to GUI
        Me.ObjectToGUI(Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef"))

        'Set the next page
        Me.SetNextPage()

        'Set the default cursor
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>Handles the wizard page leave event of this user control</summary>
    ''' <remarks>This handler will set the properties by persisting the values
    ''' selected in the GUI</remarks>
    Private Sub ButtonSelectAdvancedModifierOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' Save the object
        Me.GUIToObject(Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef"))

    End Sub

    ''' <summary> SET THE NEXT PAGE </summary>
    Private Sub SetNextPage()

        ' SET THE NEXT PAGE
        Me.NextPage = GetType(ButtonSelectAdvancedAdditionalModifierOptions)

    End Sub

    ''' <summary>Display properties of the item to the javabean objects against the GUI</summary>
    Private Sub ObjectToGUI(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)

        With Properties

#Region "Advanced Options"

            ' The check boxes show the inverse of the Exclude flags. GUIToObject inverts them
            ' back, so both sides must change together.
            Me.ckIncludeInServiceCharge.Checked = Not .ExcludeFromServiceCharge
            Me.ckIncludeInServiceCharge2.Checked = Not .ExcludeFromServiceCharge2
            Me.ckIncludeInGratuityCalculations.Checked = Not .ExcludeFromGratuity
            Me.ckCoversFromItemPrice.Checked = .CoversFromItemPrice
            Me.txtNumberCustomers.Text = .NumberCustomers

            ' Store cover count as sent if concept is Cyvofen 64x or higher
            If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x Then

                ' With this flag set, the value is shown by default conversion, without the ##.#
                ' formatting of the other branch.
                Me.txtCovers.Text = .Covers

            Else

                ' DO NOT DISPLAY 0.0
                If .Covers = 0 Then
                    ' Zero is written out directly because ##.# has no required digits. Other
                    ' values go through ##.# and gain the culture's decimal separator and "0" when
                    ' whole, e.g. 3 becomes "3.0" and 2.5 stays "2.5".
                    Me.txtCovers.Text = "0"
                Else

                    ' FORMAT STRING
                    Me.txtCovers.Text = Format(.Covers, "##.#")

                    ' DOES THE STRING CONTAIN A DECIMAL
                    If Me.txtCovers.Text <> String.Empty And Not Me.txtCovers.Text.Contains(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then Me.txtCovers.Text += Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "0"

                End If

            End If


#End Region

        End With

    End Sub

    ''' <summary>Retrieve item properties and set values from the javabean objects</summary>
    Private Sub GUIToObject(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)

        With Properties

#Region "Advanced Options"

            '  Set service charge inclusion from check box
            .ExcludeFromServiceCharge = Not Me.ckIncludeInServiceCharge.Checked
            ' Inverted again here to match ObjectToGUI.
            .ExcludeFromServiceCharge2 = Not Me.ckIncludeInServiceCharge2.Checked

            '  Set gratuity calculations inclusion from check box
            .ExcludeFromGratuity = Not Me.ckIncludeInGratuityCalculations.Checked
            .CoversFromItemPrice = Me.ckCoversFromItemPrice.Checked

            '  Set number customers
            If Me.txtNumberCustomers.Text.Length > 0 Then
                .NumberCustomers = CInt(Me.txtNumberCustomers.Text)
            Else
                ' An empty field skips validation and is saved as zero customers.
                .NumberCustomers = 0
            End If

            '  Set covers
            If Me.txtCovers.Text.Length > 0 Then
                ' CDec parses with the current culture, the same as Decimal.TryParse in
                ' ValidateForm.
                .Covers = CDec(Me.txtCovers.Text)
            Else
                ' An empty field skips validation and is saved as zero covers.
                .Covers = 0
            End If


#End Region

        End With

    End Sub

#End Region

#Region "Form Validation"

    ''' <summary>Validate the form and specify the error messages</summary>
    ''' <returns>True if valid, false otherwise</returns>
    Public Overrides Function ValidateForm() As Boolean

        ' DECLARE INTERNAL VARIABLES
        Dim bolVerified As Boolean = True
        ' Messages accumulate, one per line, so errors for both fields are reported together.
        Dim strMessage As New System.Text.StringBuilder()

        ' VALIDATE CUSTOMER NUMBER
        If Me.txtNumberCustomers.Text.Length > 0 Then

            ' VALIDATE CUSTOMER NUMBER IS NUMERIC
            If Not Integer.TryParse(Me.txtNumberCustomers.Text, 0) Then

                ' BUILD ERROR MESSAGE
                strMessage.AppendLine("* Number of customers must be numeric")
                ' The range test in the ElseIf runs only after TryParse succeeded, so
                ' Integer.Parse there cannot throw.
                bolVerified = False

                ' VALIDATE CUSTOMER NUMBER RANGE IS 0-7
            ElseIf Integer.Parse(Me.txtNumberCustomers.Text) > 7 Or Integer.Parse(Me.txtNumberCustomers.Text) < 0 Then

                ' BUILD ERROR MESSAGE
                strMessage.AppendLine("* Number of customers must be between 0 and 7")
                ' MaxLength 1 already keeps out negatives and two-digit values, so in practice
                ' only 8 and 9 reach this message.
                bolVerified = False

            End If

        End If

        ' VALIDATE COVER NUMBER
        If Me.txtCovers.Text.Length > 0 Then

            ' VALIDATE COVER NUMBER IS NUMERIC
            If Not Decimal.TryParse(Me.txtCovers.Text, 0) Then

                ' BUILD ERROR MESSAGE
                strMessage.AppendLine("* Number of covers must be numeric")
                ' As with customers, Decimal.Parse below is reached only after TryParse succeeded.
                bolVerified = False

                ' VALIDATE COVER NUMBER RANGE
            Else

                ' IF CONCEPT IS CYVOFEN 6.4 OR HIGHER 
                If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x Then

                    ' VALIDATE COVER NUMBER RANGE IS -12.5 TO 12.5
                    If Decimal.Parse(Me.txtCovers.Text) > 12.5 Or Decimal.Parse(Me.txtCovers.Text) < -12.5 Then

                        ' BUILD ERROR MESSAGE
                        strMessage.AppendLine("* Number of covers must be between -12.5 and 12.5")
                        ' Both bounds are inclusive: -12.5 and 12.5 pass, 12.6 fails. txtCovers
                        ' has MaxLength 5, which is just long enough for "-12.5".
                        bolVerified = False

                    End If

                Else

                    ' VALIDATE COVER NUMBER RANGE IS -10.0 TO 10.0
                    If Decimal.Parse(Me.txtCovers.Text) > 10.0 Or Decimal.Parse(Me.txtCovers.Text) < -10.0 Then

                        ' BUILD ERROR MESSAGE
                        strMessage.AppendLine("* Number of covers must be between -10.0 and 10.0")
                        ' Both bounds are inclusive, so 10 and -10.0 pass while 10.1 fails.
                        bolVerified = False

                    End If

                End If

            End If

        End If

        ' POPULATE THE ERROR LABEL
        Me.lblErrorMessage.Text = strMessage.ToString()
        ' The label is shown only when at least one message was added, so a passing check also
        ' hides errors left from an earlier attempt.
        Me.lblErrorMessage.Visible = Me.lblErrorMessage.Text.Length > 0

        ' RETURN BOOLEAN VALUE
        Return bolVerified

    End Function

#End Region

End Class
