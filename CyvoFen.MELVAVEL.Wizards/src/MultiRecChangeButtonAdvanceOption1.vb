' Drives the wizard page where advanced properties for several buttons are edited together. On
' entering, it resets the per-field enable boxes, creates a fresh update status, copies the first
' source button's properties into the shared controller, and shows them in the controls. Each
' enable box unlocks its group and sets a matching update flag on the status. On leaving, the
' control values are written back into the controller's property set. ValidateForm checks only the
' enabled numeric fields before the wizard moves on.
Imports D = Cyvofen.MELVAVEL.DataObjects

Public Class MultiRecChangeButtonAdvanceOption1

#Region "Variables"

    ''' <summary>
    ''' Looked up from the frame's session under the "WizardController" key on every access, so this
    ''' page and the other wizard pages read and write the same controller, including its Buttons,
    ''' Button, ButtonProperties and Status.
    ''' </summary>
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

#End Region

#Region "Events"

    Private Sub MultiRecChangeButtonAdvanceOption1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set Dock property at runtime to avoid designer issues
        Dock = DockStyle.Fill
        ' Set next page
        NextPage = WizardController.GetNextPage(Me)
        ' Set MustValidateForm to true so Wizard calls ValidateForm event before moving to next page
        MustValidateForm = True

    End Sub
    
    Private Sub MultiRecChangeButtonAdvanceOption1_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' Set Window Properties
        SetPropertiesFromResources()

        'finally instantiate the UpdateStatus object once we are ready to start updating items
        WizardController.Status = New UpdateStatus

        ' Each enable box starts unchecked, so no field is flagged for update until the user opts
        ' in.
        enableCovers.Checked = False
        enableCoversFromItemPrice.Checked = False
        enableExcludeFromGratuity.Checked = False
        enableExcludeFromServiceCharge.Checked = False
        enableExcludeFromServiceCharge2.Checked = False
        enableNumberCustomers.Checked = False
        ' Groups are disabled directly as well, because the CheckedChanged handlers run only when
        ' the value actually changes.
        grpCovers.Enabled = False
        grpCoversFromItemPrice.Enabled = False
        grpExcludeFromGratuity.Enabled = False
        grpExcludeFromServiceCharge.Enabled = False
        grpExcludeFromServiceCharge2.Enabled = False
        grpNumberCustomers.Enabled = False
        ' Get all converted buttons from previous screen
        For Each sourceButton As Cyvofen.MELVAVEL.DataObjects.Button In WizardController.Buttons.Values
            ' Get converted buttons
            WizardController.Button = New Cyvofen.MELVAVEL.DataObjects.Button(sourceButton)
            ' The working button is a new Button built from the source. Its name is replaced with
            ' a fixed label because it stands for several records.
            WizardController.Button.Name = "Multiple Records"
            ' Make copy of Properties collection for Cancel
            WizardController.ButtonProperties = New Cyvofen.MELVAVEL.DataObjects.ButtonProperties()
            With WizardController.ButtonProperties
                .ExcludeFromServiceCharge = sourceButton.Properties.ExcludeFromServiceCharge
                .ExcludeFromServiceCharge2 = sourceButton.Properties.ExcludeFromServiceCharge2
                .ExcludeFromGratuity = sourceButton.Properties.ExcludeFromGratuity
                .CoversFromItemPrice = sourceButton.Properties.CoversFromItemPrice
                .NumberCustomers = sourceButton.Properties.NumberCustomers
                .Covers = sourceButton.Properties.Covers
                .ExcludeGuestCheckPrint = sourceButton.Properties.ExcludeGuestCheckPrint
                .PrintScaleLabel = sourceButton.Properties.PrintScaleLabel
                .RequiresSeatNumber = sourceButton.Properties.RequiresSeatNumber
                .ExcludeCoupons = sourceButton.Properties.ExcludeCoupons
                .HasReorder = sourceButton.Properties.HasReorder
                .RequiresManager = sourceButton.Properties.RequiresManager
                .HasSpecialTaxes = sourceButton.Properties.HasSpecialTaxes
            End With
            ' Only interested in processing one button. Setting First button to the Button we want to 
            ' consume regardless of the number, or if there is more than one button being consumed
            Exit For
        Next
        ' If Buttons is empty, the loop body never runs and the controller's existing
        ' ButtonProperties is displayed.
        ButtonPropertiesToGui(WizardController.ButtonProperties)
    End Sub

    Private Sub MultiRecChangeButtonAdvanceOption1_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' Every control is written back on leave, whether or not its enable box is checked. The
        ' Status flags record which fields are meant to be applied.
        GuiToButtonProperties(WizardController.ButtonProperties)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' The three exclude check boxes show the inverse of their property: a property of False shows
    ''' as checked. CoversFromItemPrice maps directly.
    ''' </summary>
    Private Sub ButtonPropertiesToGui(ByVal Properties As D.ButtonProperties)
        With Properties
            ckExcludeFromServiceCharge.Checked = Not .ExcludeFromServiceCharge
            ckExcludeFromServiceCharge2.Checked = Not .ExcludeFromServiceCharge2
            ckExcludeFromGratuity.Checked = Not .ExcludeFromGratuity
            ckCoversFromItemPrice.Checked = .CoversFromItemPrice
            txtNumberCustomers.Text = .NumberCustomers
            ' The concept's ExportCoversPre64x flag decides whether Covers is shown as is or
            ' formatted to one decimal place.
            If Frame.GetSession(Of D.Concept)("ConceptRef").ExportCoversPre64x = True Then
                txtCovers.Text = .Covers
            Else
                ' Add decimal accurate to 1 place
                txtCovers.Text = Format(.Covers, "##.#")
                ' Whole numbers get the culture's decimal separator and a "0" added, so 3 becomes
                ' "3.0" in a culture using ".". Empty text for 0 stays empty.
                If txtCovers.Text <> String.Empty And Not txtCovers.Text.Contains(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
                    txtCovers.Text &= Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "0"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The exclude properties are stored inverted, matching ButtonPropertiesToGui. Empty text sets
    ''' a number to 0. Text that does not parse leaves the property unchanged.
    ''' </summary>
    Private Sub GuiToButtonProperties(ByVal Properties As D.ButtonProperties)
        Dim numberCustomers As Integer
        Dim covers As Decimal
        With Properties
            .ExcludeFromServiceCharge = Not ckExcludeFromServiceCharge.Checked
            .ExcludeFromServiceCharge2 = Not ckExcludeFromServiceCharge2.Checked
            .ExcludeFromGratuity = Not ckExcludeFromGratuity.Checked
            .CoversFromItemPrice = ckCoversFromItemPrice.Checked
            If txtNumberCustomers.Text.Length > 0 Then
                If Integer.TryParse(txtNumberCustomers.Text, numberCustomers) Then .NumberCustomers = numberCustomers
            Else
                .NumberCustomers = 0
            End If
            If txtCovers.Text.Length > 0 Then
                ' Decimal.TryParse uses the current culture, so the separator added in
                ' ButtonPropertiesToGui reads back correctly.
                If Decimal.TryParse(txtCovers.Text, covers) Then .Covers = covers
            Else
                .Covers = 0
            End If
        End With
    End Sub

    Private Sub SetPropertiesFromResources()
        ' Set Title
        Title = "Advanced button properties"
        'Set HeaderTitle
        HeaderTitle = "Managing Mulitple Button(s)"
        ' The range shown in this label matches the -12.5 to 12.5 check that ValidateForm applies
        ' for this concept setting.
        If Frame.GetSession(Of D.Concept)("ConceptRef").ExportCoversPre64x = True Then
            grpCovers.Text = "Cover count - Enter the amount of covers add to the cover count (-12.5 to 12.5)"
        End If
    End Sub

    ''' <summary>
    ''' Each enable handler pairs two effects: it unlocks or locks its group box, and it sets the
    ''' Status flag for that field to match the box.
    ''' </summary>
    Private Sub enableExcludeFromServiceCharge_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableExcludeFromServiceCharge.CheckedChanged
        If Me.enableExcludeFromServiceCharge.Checked = True Then
            Me.grpExcludeFromServiceCharge.Enabled = True
            WizardController.Status.ButtonExcludeFromServiceChargeUpdate = True
        Else
            Me.grpExcludeFromServiceCharge.Enabled = False
            WizardController.Status.ButtonExcludeFromServiceChargeUpdate = False
        End If
    End Sub

    Private Sub enableExcludeFromServiceCharge2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableExcludeFromServiceCharge2.CheckedChanged
        If Me.enableExcludeFromServiceCharge2.Checked = True Then
            Me.grpExcludeFromServiceCharge2.Enabled = True
            WizardController.Status.ButtonExcludeFromServiceCharge2Update = True
        Else
            Me.grpExcludeFromServiceCharge2.Enabled = False
            WizardController.Status.ButtonExcludeFromServiceCharge2Update = False
        End If
    End Sub

    Private Sub enableExcludeFromGratuity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableExcludeFromGratuity.CheckedChanged
        If Me.enableExcludeFromGratuity.Checked = True Then
            Me.grpExcludeFromGratuity.Enabled = True
            WizardController.Status.ButtonExcludeFromGratuityUpdate = True
        Else
            Me.grpExcludeFromGratuity.Enabled = False
            WizardController.Status.ButtonExcludeFromGratuityUpdate = False
        End If
    End Sub

    Private Sub enableCoversFromItemPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableCoversFromItemPrice.CheckedChanged
        If Me.enableCoversFromItemPrice.Checked = True Then
            Me.grpCoversFromItemPrice.Enabled = True
            WizardController.Status.ButtonCoversFromItemPriceUpdate = True
        Else
            Me.grpCoversFromItemPrice.Enabled = False
            WizardController.Status.ButtonCoversFromItemPriceUpdate = False
        End If
    End Sub

    Private Sub enableNumberCustomers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableNumberCustomers.CheckedChanged
        If Me.enableNumberCustomers.Checked = True Then
            Me.grpNumberCustomers.Enabled = True
            WizardController.Status.ButtonNumberCustomersUpdate = True
        Else
            Me.grpNumberCustomers.Enabled = False
            WizardController.Status.ButtonNumberCustomersUpdate = False
        End If
    End Sub

    Private Sub enableCovers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableCovers.CheckedChanged
        If Me.enableCovers.Checked = True Then
            Me.grpCovers.Enabled = True
            WizardController.Status.ButtonCoversUpdate = True
        Else
            Me.grpCovers.Enabled = False
            WizardController.Status.ButtonCoversUpdate = False
        End If
    End Sub

    ''' <summary>
    ''' Only fields whose enable box is checked are checked here. Empty text passes and is later
    ''' stored as 0. All errors are gathered, so several messages can show at once.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        ' Clear Error message
        Dim success As Boolean = True
        Dim errorMessage As New Text.StringBuilder
        Dim numberCustomers As Integer = Nothing
        Dim covers As Decimal = Nothing
        If enableNumberCustomers.Checked Then
            ' If the update number of customers check box is checked
            If txtNumberCustomers.Text.Length > 0 Then
                ' Check that a value is entered
                If Integer.TryParse(txtNumberCustomers.Text, numberCustomers) Then
                    ' If value is numeric
                    If Integer.Parse(txtNumberCustomers.Text) > 7 Or Integer.Parse(txtNumberCustomers.Text) < 0 Then
                        ' Number of customers must be between 0 and 7
                        errorMessage.AppendLine("* Number of customers must be between 0 and 7")
                        success = False
                    End If
                Else
                    ' Error if value is not numeric
                    errorMessage.AppendLine("* Number of customers must be numeric")
                    success = False
                End If
            End If
        End If
        If enableCovers.Checked Then
            ' If the update number of covers check box is checked
            If txtCovers.Text.Length > 0 Then
                ' Check that a value is entered
                If Decimal.TryParse(txtCovers.Text, covers) Then
                    ' If value is numeric
                    If Frame.GetSession(Of D.Concept)("ConceptRef").ExportCoversPre64x = True Then
                        ' The concept's flag selects the allowed range: with it set, 12.5 passes
                        ' and 12.6 fails.
                        If Decimal.Parse(txtCovers.Text) > 12.5 Or Decimal.Parse(txtCovers.Text) < -12.5 Then
                            ' Number of covers must be between -12.5 and 12.5
                            errorMessage.AppendLine("* Number of covers must be between -12.5 and 12.5")
                            success = False
                        End If
                    Else
                        ' Without the flag the range is narrower: 10.0 passes and 10.5 fails.
                        If Decimal.Parse(txtCovers.Text) > 10.0 Or Decimal.Parse(txtCovers.Text) < -10.0 Then
                            ' Number of covers must be between -10.0 and 10.0
                            errorMessage.AppendLine("* Number of covers must be between -10.0 and 10.0")
                            success = False
                        End If
                    End If
                Else
                    ' Error if value is not numeric
                    errorMessage.AppendLine("* Number of covers must be numeric")
                    success = False
                End If
            End If
        End If
        lblErrorMessage.Text = errorMessage.ToString
        ' The label is shown only when at least one message was added, and it is hidden again
        ' after a later check passes.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return success
    End Function

#End Region

End Class
