Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports System.Text

''' <summary>
''' Custom page encapsulated as a user control.  Allows user to specify
''' the price level for each shift.
''' </summary>
''' <remarks></remarks>
Public Class ShiftTierEnterPriceLevels

#Region "Properties"

    Private ReadOnly Property ShiftTier() As Cyvofen.MELVAVEL.DataObjects.ShiftTier
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ShiftTier)("ShiftTierRef")
        End Get
    End Property

    Private Function PopulatePriceLevels() As DataTable
        Dim dtPriceLevels As New DataTable()
        Dim drPriceLevel As DataRow

        'Create data source for combo boxes
        dtPriceLevels.Columns.Add("PriceLevelName", GetType(String))
        dtPriceLevels.Columns.Add("PriceLevelNumber", GetType(Int32))

        ' Rows keep the order of the concept's PriceLevels. That order is the order of the
        ' drop-down entries.
        For Each priceLevel As Cyvofen.MELVAVEL.DataObjects.PriceLevel In Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").PriceLevels
            drPriceLevel = dtPriceLevels.NewRow
            drPriceLevel("PriceLevelName") = priceLevel.Name
            drPriceLevel("PriceLevelNumber") = priceLevel.PriceNumber
            dtPriceLevels.Rows.Add(drPriceLevel)
        Next

        Return dtPriceLevels
    End Function

#End Region

#Region "Events"

    Private Sub ShiftTierEnterPriceLevels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Force page to fill host page, requiring ValidateForm to succeed to 
        ' allow movement from page.
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

        ' The next page is worked out again on every enter, so a change to "ViewSubscriptionPage"
        ' made on another page is picked up.
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Set the page's text from resources (header based on the mode of the wizard, add/modify)
    ''' and show a label/combo for each shift
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShiftTierPriceLevels_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        ' This hides an error left over from an earlier visit to this page.
        lblErrorMessage.Visible = False

        For i As Integer = 1 To DataObjects.ShiftTier.ShiftLevelCount
            pnlShifts.Controls("lblShift" & i.ToString).Visible = False
            pnlShifts.Controls("cmbShiftMapToPrice" & i.ToString).Visible = False
        Next

        'populate the label/combo for the stated number of shifts
        For Each shift As ShiftLevel In ShiftTier.Shifts
            CType(pnlShifts.Controls("lblShift" & shift.ShiftNumber.ToString), Label).Text = shift.Name
            CType(pnlShifts.Controls("lblShift" & shift.ShiftNumber.ToString), Label).Visible = True

            With CType(pnlShifts.Controls("cmbShiftMapToPrice" & shift.ShiftNumber.ToString), ComboBox)
                .Visible = True
                ' Each combo gets its own table. Combos bound to one shared source in the same
                ' BindingContext would share a position and change together.
                .DataSource = PopulatePriceLevels()
                .ValueMember = "PriceLevelNumber"
                .DisplayMember = "PriceLevelName"
                ' The list position of a shift is ShiftNumber - 1, so shift numbers must run 1 to
                ' n in list order. Controls exist only for numbers 1 to 8.
                .SelectedValue = ShiftTier.Shifts(shift.ShiftNumber - 1).PriceNumber
            End With
        Next

        SetNextPage()
    End Sub

    Private Sub ShiftTierEnterPriceLevels_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        'set the pricenumber on the obj
        For Each shift As ShiftLevel In ShiftTier.Shifts
            With CType(pnlShifts.Controls("cmbShiftMapToPrice" & shift.ShiftNumber.ToString), ComboBox)
                ' With no selection, SelectedValue is Nothing and CInt turns it into 0.
                ShiftTier.Shifts(shift.ShiftNumber - 1).PriceNumber = CInt(.SelectedValue)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Handles the price levels help link label 
    ''' and shows the help dialog
    ''' </summary>    
    Private Sub lnkHelpText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' raises a validation error if we do not have a selection for each
    ''' shift level
    ''' </summary>    
    Public Overrides Function ValidateForm() As Boolean

        Dim valid As Boolean = True ' Initialize output to success
        Dim msgValidate As New StringBuilder() ' Error display string

        lblErrorMessage.Text = String.Empty

        For Each shift As ShiftLevel In ShiftTier.Shifts
            Dim cmbShiftMapToPriceLevel As ComboBox = CType(pnlShifts.Controls("cmbShiftMapToPrice" & shift.ShiftNumber.ToString), ComboBox)

            ' SelectedItem stays Nothing when the concept has no price levels, because the list is
            ' then empty.
            If cmbShiftMapToPriceLevel.SelectedItem Is Nothing Then
                msgValidate.AppendLine(String.Format("* '{0}' needs to be assigned to a price level.", shift.Name))
                valid = False
            End If
        Next

        ' Set the status message prior to exit
        lblErrorMessage.Text = msgValidate.ToString()
        ' The label is shown only when at least one shift lacks a price level.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return valid
    End Function

#End Region

#Region "Methods"

    ''' <summary>
    ''' Set the next page allows us to branch the wizard between, in this case, pages: 
    ''' "ShiftTierSelectSiteSubscription" (if user has selected to add/modify Site Subscriptions)
    ''' "ShiftTierSaveExit" (if not)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetNextPage()
        If Frame.GetSession(Of Boolean)("ViewSubscriptionPage") Then
            NextPage = GetType(ShiftTierSelectSiteSubscription)
        Else
            NextPage = GetType(ShiftTierSaveExit)
        End If

    End Sub

    Private Sub SetPropertiesFromResources()
        'set the resource values
        Title = "Assign price levels to shifts"

        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ShiftTier.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, ShiftTier.Name)
        End If

        lnkHelpText.Text = Resources.Shifts.Text.ShiftTierEnterPriceLevels_HelpLinkText
        ' The help dialog belongs to the frame, so its title and text are set again each time this
        ' page is entered.
        Frame.HelpDialog.Title = lnkHelpText.Text
        Frame.HelpDialog.HelpText = Resources.Shifts.Text.ShiftTierEnterPriceLevels_HelpText
    End Sub
#End Region

End Class
