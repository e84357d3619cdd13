' Final page of a multi-record button change wizard. It lists the master and tiered screen buttons
' of every button held by the wizard controller in a grid, each row with a tick box, and on save
' applies the chosen change to the base buttons and to the ticked screen buttons. The controller
' and the concept are read from the frame session on each access, so this page works on the same
' objects as the earlier pages. A save runs GetScreenButtons, then SaveButtonChanges, then
' finishes the frame. The first call must come first, because the taxability and advanced option
' paths filter screen buttons through the ID list it builds.
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell
Imports TorreTo.Data
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class MultiRecChangeButtonSaveExit
    Inherits SegoeUIWizardPage
    ''' <summary>
    ''' IDs of the ticked screen buttons. It is cleared and rebuilt from the grid on each save. The
    ''' colour path ignores it and reads the grid itself.
    ''' </summary>
    Private m_ScrnBtns As New List(Of Guid)

    ''' <summary>
    ''' Looked up under the "WizardController" session key on every access rather than cached, so it
    ''' always returns what the frame currently holds.
    ''' </summary>
    Private ReadOnly Property WizardController As MultiRecChangeWizardController
        Get
            Return Me.Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

    ''' <summary>
    ''' Session object stored under "ConceptRef". LoadGrid uses it to turn screen and tier IDs into
    ''' the names shown in the grid.
    ''' </summary>
    Private ReadOnly Property Concept As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' The grid is filled here, while titles and images are set in WizardPageEnter, which runs each
    ''' time the page is entered.
    ''' </summary>
    Private Sub MultiRecChangeButtonSaveExit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Resize page to fit
        Me.Dock = DockStyle.Fill
        LoadGrid()
    End Sub

    
    Private Sub MultiRecChangeButtonSaveExit_WizardPageEnter(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageEnter
        ' Set the properties
        SetPropertiesFromResources()
    End Sub

    ''' <summary>
    ''' The cursor is reset before Finish so the page does not stay in whatever cursor state the
    ''' save left behind.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        GetScreenButtons()
        SaveButtonChanges()
        Me.Cursor = Cursors.Default
        Me.Frame.Finish()
    End Sub
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Frame.Cancel()
    End Sub
    ''' <summary>
    ''' A DataGridView check box edit is not committed until the cell is left. EndEdit on mouse up
    ''' writes the tick into the cell value straight away, so All, None and Save see it. RowIndex is
    ''' -1 for header clicks, which are ignored.
    ''' </summary>
    Private Sub dgvScreenButtons_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvScreenButtons.CellMouseUp
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = dgvScreenButtons.Columns("Selected").Index Then
                dgvScreenButtons.EndEdit()
                dgvScreenButtons.RefreshEdit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column 0 is the tick column. Setting every row's tick here means every listed screen button
    ''' is updated on save.
    ''' </summary>
    Private Sub cmdAll_Click(sender As System.Object, e As System.EventArgs) Handles cmdAll.Click
        If dgvScreenButtons.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvScreenButtons.Rows
                row.Cells(0).Value = True
            Next
        End If
    End Sub
    Private Sub cmdNone_Click(sender As System.Object, e As System.EventArgs) Handles cmdNone.Click
        If dgvScreenButtons.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvScreenButtons.Rows
                row.Cells(0).Value = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds one row per screen button in the order: tick (initially on), screen name, tier name
    ''' or "Master", button name, screen button ID, tiered flag. For example, a button with one
    ''' master screen button on screen "Bar" and two tiered ones on "Patio" produces three ticked
    ''' rows.
    ''' </summary>
    Private Sub LoadGrid()
        dgvScreenButtons.Rows.Clear()
        Dim scrbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton
        For Each btn As Cyvofen.MELVAVEL.DataObjects.Button In WizardController.Buttons.Values
            For Each scrbtn In btn.MasterScreenButtons
                dgvScreenButtons.Rows.Add(New String() {True, Concept.Screen(scrbtn.ScreenID).Name, "Master", scrbtn.Name.ToString, scrbtn.ID.ToString, False})
            Next
            For Each scrbtn In btn.TieredScreenButtons
                ' Tiered buttons whose tier lookup returns Nothing get no row. They can never be
                ' ticked, so the filtered save paths skip them.
                If Not Concept.Screen(scrbtn.ScreenID).ScreenTierGroup.ScreenTiers(scrbtn.ScreenTierID) Is Nothing Then
                    dgvScreenButtons.Rows.Add(New String() {True, Concept.Screen(scrbtn.ScreenID).Name, Concept.Screen(scrbtn.ScreenID).ScreenTierGroup.ScreenTiers(scrbtn.ScreenTierID).Name, scrbtn.Name.ToString, scrbtn.ID.ToString, True})
                End If
            Next
        Next
        ' Sorts the rows by screen name in column 1, so rows from different base buttons are
        ' grouped by screen rather than by button.
        dgvScreenButtons.Sort(dgvScreenButtons.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        If dgvScreenButtons.Rows.Count > 0 Then
            Dim Ctr As Integer
            ' Removes the row highlight so no row appears selected. This is separate from the tick
            ' column.
            For Ctr = 0 To dgvScreenButtons.Rows.Count - 1
                dgvScreenButtons.Rows(Ctr).Selected = False
            Next
        Else
            ' With nothing to list, the grid, its message and the All and None buttons are hidden.
            ' Save still updates the base buttons.
            dgvScreenButtons.Visible = False
            lblScrButtonMessage.Visible = False
            cmdAll.Visible = False
            cmdNone.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the GUID back from the text in the "ScreenButtonId" column. LoadGrid wrote that text
    ''' with ID.ToString, so it parses back to the same ID that the save helpers compare against.
    ''' </summary>
    Private Sub GetScreenButtons()
        m_ScrnBtns.Clear()
        If dgvScreenButtons.Rows.Count > 0 Then
            For Each row As DataGridViewRow In dgvScreenButtons.Rows
                If row.Cells(0).Value = True Then
                    m_ScrnBtns.Add(New Guid(row.Cells("ScreenButtonId").Value.ToString))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves only those of the button's master screen buttons whose ID was ticked in the grid. The
    ''' others are left unsaved.
    ''' </summary>
    Private Sub SaveMasterScreenButtonsTaxabilityAndPrep(ByVal btn As Cyvofen.MELVAVEL.DataObjects.Button)
        For Each scrbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In btn.MasterScreenButtons
            If m_ScrnBtns.Contains(scrbtn.ID) Then
                SaveScreenButtonTaxabilityAndPrep(scrbtn)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same filter as the master version, applied to the button's tiered screen buttons.
    ''' </summary>
    Private Sub SaveTieredScreenButtonsTaxabilityAndPrep(ByVal btn As Cyvofen.MELVAVEL.DataObjects.Button)
        For Each scrbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In btn.TieredScreenButtons
            If m_ScrnBtns.Contains(scrbtn.ID) Then
                SaveScreenButtonTaxabilityAndPrep(scrbtn)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Guid.Empty in the controller means "leave unchanged". Only a non-empty prep sequence or
    ''' category overwrites the screen button's own value.
    ''' </summary>
    Private Sub SaveScreenButtonTaxabilityAndPrep(ByVal btn As Cyvofen.MELVAVEL.DataObjects.ScreenButton)
        If WizardController.PrepSequenceIdChange <> Guid.Empty Then
            btn.ButtonProperties.PrepSequenceID = WizardController.PrepSequenceIdChange
        End If
        If WizardController.PrepCategoryIdChange <> Guid.Empty Then
            btn.ButtonProperties.PrepCategoryID = WizardController.PrepCategoryIdChange
        End If
        btn.Save(True)
    End Sub

    ''' <summary>
    ''' The base button is saved on every run, whatever is ticked in the grid. It uses the same
    ''' Guid.Empty rule as the screen buttons.
    ''' </summary>
    Private Sub SaveBaseButtonTaxabilityAndPrep(ByVal btn As Cyvofen.MELVAVEL.DataObjects.Button)
        If WizardController.PrepSequenceIdChange <> Guid.Empty Then
            btn.Properties.PrepSequenceID = WizardController.PrepSequenceIdChange
        End If
        If WizardController.PrepCategoryIdChange <> Guid.Empty Then
            btn.Properties.PrepCategoryID = WizardController.PrepCategoryIdChange
        End If

        ' Set the Not Process Modifier Flag to True because this page takes care of the modifiers
        btn.NotProcessModifierFlag = True

        ' Save the base button
        btn.Save(True)
    End Sub

    ''' <summary>
    ''' For each controller button, the base button is saved first, then its ticked master screen
    ''' buttons, then its ticked tiered screen buttons.
    ''' </summary>
    Private Sub SaveTaxabilityAndPrep()
        For Each btn As Cyvofen.MELVAVEL.DataObjects.Button In WizardController.Buttons.Values
            ' Save the base button taxabiliy info and prep
            SaveBaseButtonTaxabilityAndPrep(btn)

            ' Save the master screen button
            SaveMasterScreenButtonsTaxabilityAndPrep(btn)

            ' save the tiered screen buttons
            SaveTieredScreenButtonsTaxabilityAndPrep(btn)
        Next
    End Sub

    Private Sub SaveMasterScreenButtonsAdvancedOptions(ByVal btn As Cyvofen.MELVAVEL.DataObjects.Button)
        For Each scrbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In btn.MasterScreenButtons
            If m_ScrnBtns.Contains(scrbtn.ID) Then
                SaveScreenButtonAdvancedOptions(scrbtn)
            End If
        Next
    End Sub

    Private Sub SaveTieredScreenButtonsAdvancedOptions(ByVal btn As Cyvofen.MELVAVEL.DataObjects.Button)
        For Each scrbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In btn.TieredScreenButtons
            If m_ScrnBtns.Contains(scrbtn.ID) Then
                SaveScreenButtonAdvancedOptions(scrbtn)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each property is copied from the controller's ButtonProperties template only when its Status
    ''' flag is set, so unflagged properties keep the screen button's own values. The
    ''' ButtonPrintZeroDollarsUpdate flag controls ExcludeGuestCheckPrint.
    ''' </summary>
    Private Sub SaveScreenButtonAdvancedOptions(ByVal btn As Cyvofen.MELVAVEL.DataObjects.ScreenButton)
        If WizardController.Status.ButtonExcludeFromGratuityUpdate Then btn.ButtonProperties.ExcludeFromGratuity = WizardController.ButtonProperties.ExcludeFromGratuity
        If WizardController.Status.ButtonExcludeFromServiceChargeUpdate Then btn.ButtonProperties.ExcludeFromServiceCharge = WizardController.ButtonProperties.ExcludeFromServiceCharge
        If WizardController.Status.ButtonExcludeFromServiceCharge2Update Then btn.ButtonProperties.ExcludeFromServiceCharge2 = WizardController.ButtonProperties.ExcludeFromServiceCharge2
        If WizardController.Status.ButtonCoversFromItemPriceUpdate Then btn.ButtonProperties.CoversFromItemPrice = WizardController.ButtonProperties.CoversFromItemPrice
        If WizardController.Status.ButtonNumberCustomersUpdate Then btn.ButtonProperties.NumberCustomers = WizardController.ButtonProperties.NumberCustomers
        If WizardController.Status.ButtonCoversUpdate Then btn.ButtonProperties.Covers = WizardController.ButtonProperties.Covers
        If WizardController.Status.ButtonPrintScaleLabelUpdate Then btn.ButtonProperties.PrintScaleLabel = WizardController.ButtonProperties.PrintScaleLabel
        If WizardController.Status.ButtonRequiresSeatNumberUpdate Then btn.ButtonProperties.RequiresSeatNumber = WizardController.ButtonProperties.RequiresSeatNumber
        If WizardController.Status.ButtonExcludeCouponsUpdate Then btn.ButtonProperties.ExcludeCoupons = WizardController.ButtonProperties.ExcludeCoupons
        If WizardController.Status.ButtonHasReorderUpdate Then btn.ButtonProperties.HasReorder = WizardController.ButtonProperties.HasReorder
        If WizardController.Status.ButtonHasSpecialTaxesUpdate Then btn.ButtonProperties.HasSpecialTaxes = WizardController.ButtonProperties.HasSpecialTaxes
        If WizardController.Status.ButtonRequiresManagerUpdate Then btn.ButtonProperties.RequiresManager = WizardController.ButtonProperties.RequiresManager
        If WizardController.Status.ButtonPrintZeroDollarsUpdate Then btn.ButtonProperties.ExcludeGuestCheckPrint = WizardController.ButtonProperties.ExcludeGuestCheckPrint
        If WizardController.Status.ButtonHideAutoModifierPopUp Then btn.ButtonProperties.HideAutoModifierPopUp = WizardController.ButtonProperties.HideAutoModifierPopUp
        If WizardController.Status.ButtonHideMaySelectPopUp Then btn.ButtonProperties.HideMaySelectPopUp = WizardController.ButtonProperties.HideMaySelectPopUp
        If WizardController.Status.ButtonMixModGroupUpdate Then btn.ButtonProperties.MixModGroups = WizardController.ButtonProperties.MixModGroups
        btn.Save(True)
    End Sub

    ''' <summary>
    ''' Uses the same flags and the same template as the screen button version, but writes to the
    ''' base button's Properties. Both levels therefore end with identical values for every flagged
    ''' property.
    ''' </summary>
    Private Sub SaveBaseButtonAdvancedOptions(ByVal btn As Cyvofen.MELVAVEL.DataObjects.Button)
        If WizardController.Status.ButtonExcludeFromGratuityUpdate Then btn.Properties.ExcludeFromGratuity = WizardController.ButtonProperties.ExcludeFromGratuity
        If WizardController.Status.ButtonExcludeFromServiceChargeUpdate Then btn.Properties.ExcludeFromServiceCharge = WizardController.ButtonProperties.ExcludeFromServiceCharge
        If WizardController.Status.ButtonExcludeFromServiceCharge2Update Then btn.Properties.ExcludeFromServiceCharge2 = WizardController.ButtonProperties.ExcludeFromServiceCharge2
        If WizardController.Status.ButtonCoversFromItemPriceUpdate Then btn.Properties.CoversFromItemPrice = WizardController.ButtonProperties.CoversFromItemPrice
        If WizardController.Status.ButtonNumberCustomersUpdate Then btn.Properties.NumberCustomers = WizardController.ButtonProperties.NumberCustomers
        If WizardController.Status.ButtonCoversUpdate Then btn.Properties.Covers = WizardController.ButtonProperties.Covers
        If WizardController.Status.ButtonPrintScaleLabelUpdate Then btn.Properties.PrintScaleLabel = WizardController.ButtonProperties.PrintScaleLabel
        If WizardController.Status.ButtonRequiresSeatNumberUpdate Then btn.Properties.RequiresSeatNumber = WizardController.ButtonProperties.RequiresSeatNumber
        If WizardController.Status.ButtonExcludeCouponsUpdate Then btn.Properties.ExcludeCoupons = WizardController.ButtonProperties.ExcludeCoupons
        If WizardController.Status.ButtonHasReorderUpdate Then btn.Properties.HasReorder = WizardController.ButtonProperties.HasReorder
        If WizardController.Status.ButtonHasSpecialTaxesUpdate Then btn.Properties.HasSpecialTaxes = WizardController.ButtonProperties.HasSpecialTaxes
        If WizardController.Status.ButtonRequiresManagerUpdate Then btn.Properties.RequiresManager = WizardController.ButtonProperties.RequiresManager
        If WizardController.Status.ButtonPrintZeroDollarsUpdate Then btn.Properties.ExcludeGuestCheckPrint = WizardController.ButtonProperties.ExcludeGuestCheckPrint
        If WizardController.Status.ButtonHideAutoModifierPopUp Then btn.Properties.HideAutoModifierPopUp = WizardController.ButtonProperties.HideAutoModifierPopUp
        If WizardController.Status.ButtonHideMaySelectPopUp Then btn.Properties.HideMaySelectPopUp = WizardController.ButtonProperties.HideMaySelectPopUp
        If WizardController.Status.ButtonMixModGroupUpdate Then btn.Properties.MixModGroups = WizardController.ButtonProperties.MixModGroups


        ' Set the Not Process Modifier Flag to True because this page takes care of the modifiers
        btn.NotProcessModifierFlag = True

        btn.Save(True)
    End Sub


    ''' <summary>
    ''' Applies the advanced options in the same order as the taxability path: the base button, then
    ''' its ticked master and tiered screen buttons.
    ''' </summary>
    Private Sub SaveAdvancedOptions()
        For Each btn As Cyvofen.MELVAVEL.DataObjects.Button In WizardController.Buttons.Values
            SaveBaseButtonAdvancedOptions(btn)

            ' Save the master screen button
            SaveMasterScreenButtonsAdvancedOptions(btn)

            ' save the tiered screen buttons
            SaveTieredScreenButtonsAdvancedOptions(btn)
        Next
    End Sub

    ''' <summary>
    ''' The change type picked earlier in the wizard selects the save path. Any other value saves
    ''' nothing here, but cmdSave_Click still finishes the frame.
    ''' </summary>
    Private Sub SaveButtonChanges()
        Select Case WizardController.SalesChangeType
            Case WizardUtilities.SalesMultipleRecordChangeType.TaxabilityAndPrep
                SaveTaxabilityAndPrep()
            Case WizardUtilities.SalesMultipleRecordChangeType.AdvancedOptions
                SaveAdvancedOptions()
            Case WizardUtilities.SalesMultipleRecordChangeType.Color
                SaveButtonColors()
        End Select

    End Sub
    ''' <summary>
    ''' Each base button is saved as it stands, and its DefaultColor is then copied onto its ticked
    ''' screen buttons. For example, if a base button with colour X has three listed screen buttons
    ''' and two are ticked, those two are saved with X and the third is untouched.
    ''' </summary>
    Private Sub SaveButtonColors()
        Dim MstrScrnBtnIDs As List(Of Guid)
        Dim row As DataGridViewRow
        Dim scrbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton
        For Each btn As Cyvofen.MELVAVEL.DataObjects.Button In WizardController.Buttons.Values
            btn.Save(True)
            ' The ticked ID list is rebuilt from the grid for every base button, rather than taken
            ' from m_ScrnBtns. Each pass gives the same list, since the grid does not change
            ' during the save.
            MstrScrnBtnIDs = New List(Of Guid)
            MstrScrnBtnIDs.Clear()
            If dgvScreenButtons.Rows.Count > 0 Then
                For Each row In dgvScreenButtons.Rows
                    If row.Cells(0).Value = True Then
                        MstrScrnBtnIDs.Add(New Guid(row.Cells("ScreenButtonId").Value.ToString))
                    End If

                Next
            End If

            For Each scrbtn In btn.MasterScreenButtons
                If MstrScrnBtnIDs.Contains(scrbtn.ID) Then
                    scrbtn.ButtonProperties.DefaultColor = btn.Properties.DefaultColor
                    scrbtn.Save(True)
                End If
            Next

            For Each scrbtn In btn.TieredScreenButtons
                If MstrScrnBtnIDs.Contains(scrbtn.ID) Then
                    scrbtn.ButtonProperties.DefaultColor = btn.Properties.DefaultColor
                    scrbtn.Save(True)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets the page title, the header and the Save and Cancel images from the project's resources.
    ''' It runs on every entry to the page.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Title = "Set up is complete, save the changes to multiple button(s)"
        HeaderTitle = "Saving multiple button(s)"

        ' Buttons
        cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Green_Check_48x48
        cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Red_Delete_48x48

    End Sub

End Class
