' A wizard page for searching a concept's buttons, or comps when the session's ButtonType is a
' comp type, in a grid, and for adding the chosen rows to the wizard's button dictionary before
' finishing. On page enter it reads shared values from Frame.WizardSession, fills the price tier
' and size combo boxes, and calls LoadData to bind a DataView of buttons with a price for the
' current tier. Typed search words and the advanced search forms both end up as a RowFilter on
' that view. Row selection is remembered by ItemId and restored after each filter or sort. The add
' command writes the selected buttons into the session's ButtonsRef dictionary and calls
' Frame.Finish.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard


<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonSelectButtons
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Fields"
    Private m_ButtonAdvancedSearchForm As ButtonAdvancedSearchForm = Nothing
    Private m_CouponAdvancedSearchForm As CouponAdvancedSearchForm = Nothing
    ''' <summary>
    ''' Holds the tier picked in cmbPriceTiers; PopulatePrices looks up prices for this tier first.
    ''' </summary>
    Private m_CurrentPriceTierId As Guid = Guid.Empty
    ''' <summary>
    ''' The tier PopulatePrices falls back to when a row has no price for the current tier.
    ''' </summary>
    Private m_FirstPriceTierId As Guid = Guid.Empty
    ''' <summary>
    ''' True when the session already holds a ButtonType, which narrows both the grid filter and a
    ''' new ButtonAdvancedSearchForm to that single type.
    ''' </summary>
    Private m_EnforceButtonType As Boolean = False
    ''' <summary>
    ''' Set while WizardPageEnter fills the controls, so cmbPriceTiers_SelectedIndexChanged does not
    ''' reprice rows half way through.
    ''' </summary>
    Private m_FormLoading As Boolean = False
    ''' <summary>
    ''' The Prices table sorted by ButtonId, ItemId and PriceTierId, so FindRows can take a key in
    ''' that order.
    ''' </summary>
    Private m_PriceView As DataView
    Private m_secure_green_16x16 As New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Resources.Shields.secure_yellow_16x16)
    ''' <summary>
    ''' Set by a mouse click on a data row and checked in MouseUp before the remembered selection is
    ''' rebuilt.
    ''' </summary>
    Private m_dgvIsDirty As Boolean
    ''' <summary>
    ''' ItemIds of the rows the user selected, kept so RefreshSelectedItems can reselect them once
    ''' the grid rebuilds its rows.
    ''' </summary>
    Private m_dgvSelectedRowsItemId As New List(Of Guid)
#End Region


#Region "Wizard Properties"

    ''' <summary>
    ''' Each wizard property reads or writes a named entry of Frame.WizardSession, so the values are
    ''' shared with the other pages of the same wizard rather than held by this page.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    Private Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
        Set(ByVal value As Button)
            Frame.WizardSession("ButtonRef") = value
        End Set
    End Property

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    Private Property Buttons() As Dictionary(Of Guid, Button)
        Get
            Return CType(Frame.WizardSession("ButtonsRef"), Dictionary(Of Guid, Button))
        End Get
        Set(ByVal value As Dictionary(Of Guid, Button))
            Frame.WizardSession("ButtonsRef") = value
        End Set
    End Property

    Private Property ButtonsSize() As ButtonProperties.ButtonSizes
        Get
            ' The stored value is converted with CInt and returned as the size enum;
            ' cmdAddButtonsToScreen_Click stores the size combo's index here.
            Return CInt(Frame.WizardSession("ButtonsSizeRef"))
        End Get
        Set(ByVal value As ButtonProperties.ButtonSizes)
            Frame.WizardSession("ButtonsSizeRef") = value
        End Set
    End Property

    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Private Property ButtonType() As Button.ButtonTypes
        Get
            Return Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
        End Get
        Set(ByVal value As Button.ButtonTypes)
            Frame.WizardSession("ButtonType") = value
        End Set
    End Property

    Private ReadOnly Property SelectOnly() As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("SelectOnly")
        End Get
    End Property

#End Region

#Region "Print Balancing Exploder Properties"

    Private Property FormLoading() As Boolean
        Get
            Return m_FormLoading
        End Get
        Set(ByVal value As Boolean)
            m_FormLoading = value
        End Set
    End Property

    Private Property CurrentPriceTierId() As Guid
        Get
            Return m_CurrentPriceTierId
        End Get
        Set(ByVal value As Guid)
            m_CurrentPriceTierId = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as Object, but the setter converts with CType to Guid, so the value assigned must be a
    ''' Guid.
    ''' </summary>
    Private Property FirstPriceTierId As Object
        Get
            Return m_FirstPriceTierId
        End Get
        Set(value As Object)
            m_FirstPriceTierId = CType(value, System.Guid)
        End Set
    End Property

    Private Property PriceView() As DataView
        Get
            Return m_PriceView
        End Get
        Set(ByVal value As DataView)
            m_PriceView = value
        End Set
    End Property

    Private Property dgvIsDirty() As Boolean
        Get
            Return m_dgvIsDirty
        End Get
        Set(ByVal value As Boolean)
            m_dgvIsDirty = value
        End Set
    End Property

    Private Property dgvSelectedRowsItemIdList() As List(Of Guid)
        Get
            Return m_dgvSelectedRowsItemId
        End Get
        Set(ByVal value As List(Of Guid))
            m_dgvSelectedRowsItemId = value
        End Set
    End Property

#End Region

#Region "Procedures"

    ''' <summary>
    ''' Returns one of the two shared bitmaps: yellow shield for a disabled button and green
    ''' otherwise. The same instances go into every row and are disposed only when the page is
    ''' disposed.
    ''' </summary>
    Private Function GetImage(ByVal Disabled As Boolean) As Bitmap

        If Disabled = True Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If

    End Function

#End Region

#Region "Form Events"

    Private Sub ButtonSelectModifyButton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set Dock to fill
        Dock = System.Windows.Forms.DockStyle.Fill

    End Sub

    Private Sub ButtonSelectModifyButton_WizardPageEnter(sender As System.Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' The order here matters: FormLoading is raised before the combo boxes are filled so that
        ' setting SelectedIndex does not trigger PopulatePrices before LoadData has built
        ' PriceView.
        Cursor.Current = Cursors.WaitCursor
        FormLoading = True
        FirstPriceTierId = Concept.GetFirstPriceTier()
        SetPropertiesFromResources()
        cmdAddButtonsToScreen.Visible = True

        ' A ButtonType entry in the session means the caller asked for one button type. This
        ' ApplyFilter exits at once if no grid data is bound yet, and the filter is applied again
        ' after LoadData below.
        If Not Frame.WizardSession.Contains("ButtonType") Then
            m_EnforceButtonType = False
        Else
            m_EnforceButtonType = True
            ApplyFilter()
        End If

        cmbPriceTiers.Items.Clear()
        cmbPriceTiers.Items.AddRange(Concept.GetAllPriceTiers().ToArray)
        If cmbPriceTiers.Items.Count > 0 Then
            ' Set directly because the SelectedIndexChanged handler is suppressed while
            ' FormLoading is true.
            CurrentPriceTierId = DirectCast(cmbPriceTiers.Items(0), PriceTier).ID
            cmbPriceTiers.SelectedIndex = 0
        End If

        cmbBtnSizes.Items.Clear()
        ' The combo is cleared above, so PopulateButtonSizesComboBox always refills it and resets
        ' the size to index 0.
        PopulateButtonSizesComboBox()
        LoadData(False)
        ApplyFilter()
        ' Adds the ButtonsRef dictionary only when it is missing, so cmdAddButtonsToScreen_Click
        ' can always index it.
        CreateButtonsDictionary()


        FormLoading = False

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ButtonSelectModifyButton_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' The search forms are disposed and set to Nothing so lnkAdvancedSearch_LinkClicked builds
        ' fresh ones when the page is entered again.
        If Not m_ButtonAdvancedSearchForm Is Nothing Then
            m_ButtonAdvancedSearchForm.Dispose()
            m_ButtonAdvancedSearchForm = Nothing
        End If

        If Not m_CouponAdvancedSearchForm Is Nothing Then
            m_CouponAdvancedSearchForm.Dispose()
            m_CouponAdvancedSearchForm = Nothing
        End If

    End Sub
#End Region

#Region "Control Events"

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged

        ApplyFilter()

    End Sub

    Private Sub cmdAddButtonsToScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddButtonsToScreen.Click
        Me.Cursor = Cursors.WaitCursor
        ' The combo's index, 0 to 3 in the order PopulateButtonSizesComboBox adds the sizes, is
        ' stored as the session size and as each button's DefaultSize.
        ButtonsSize = cmbBtnSizes.SelectedIndex

        ' With no rows selected the loop does nothing and the wizard still finishes with the
        ' dictionary unchanged.
        For Each row As DataGridViewRow In dgvSearchResults.SelectedRows
            ' Assigning by key replaces any entry already stored for this ButtonId. The dictionary
            ' lives in the wizard session, so it keeps buttons added earlier in the same session.
            Buttons(CType(row.Cells("ButtonId").Value, Guid)) = Concept.Buttons(New Guid(row.Cells("ButtonId").Value.ToString))
            Buttons(CType(row.Cells("ButtonId").Value, Guid)).Properties.DefaultSize = cmbBtnSizes.SelectedIndex
        Next

        'Clean up and close forms after the adding the buttons to the screen
        If Not m_ButtonAdvancedSearchForm Is Nothing Then
            ' Disposed but not set to Nothing, so the IsDisposed check is what keeps a second pass
            ' from touching a form that is already gone.
            If Not m_ButtonAdvancedSearchForm.IsDisposed Then
                m_ButtonAdvancedSearchForm.Hide()
                m_ButtonAdvancedSearchForm.Dispose()
            End If
        End If

        If Not m_CouponAdvancedSearchForm Is Nothing Then
            If Not m_CouponAdvancedSearchForm.IsDisposed Then
                m_CouponAdvancedSearchForm.Hide()
                m_CouponAdvancedSearchForm.Dispose()
            End If
        End If
        Me.Cursor = Cursors.Default
        ' Ends the wizard; the ButtonsRef dictionary and ButtonsSizeRef in the session carry the
        ' result to the caller.
        Frame.Finish()

    End Sub

    ''' <summary>
    ''' Runs a separate AeroWizard with its own session to create a new button or comp, then reloads
    ''' the grid so the new entry appears.
    ''' </summary>
    Private Sub cmdAddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddButton.Click

        Dim buttonName As String = String.Empty

        'Find out what kind of button is being added.
        Using ButtonWizard As AeroWizard = New AeroWizard

            With ButtonWizard
                'Pass the sessions to the wizard which otherwise come from the parent
                .Frame.WizardSession.Add("ConceptRef", Concept)

                ' Comp and VisualComp start the child wizard at the comp creation page, and every
                ' other type starts at the button creation page.
                Select Case Me.ButtonType
                    Case Button.ButtonTypes.Comp, Button.ButtonTypes.VisualComp
                        'Configure the wizard UI
                        .Title = "Add a comp"

                        .HeaderImage = Resources.Coupon.Images.coupon_24x24
                        .Frame.Go(GetType(CouponSelectCreateAction))

                    Case Else

                        'Configure the wizard UI
                        .HeaderImage = Resources.ButtonBlue.Button_Blue_48x48
                        .Title = "Add a button"

                        'Pops open same button wizard as in ButtonSelectScreenButtonsMain for adding new buttons
                        .Frame.Go(GetType(ButtonSelectCreateAction))
                End Select
                'Show the wizard
                If .ShowDialog(Me.ParentForm) = DialogResult.OK Then
                    buttonName = .Frame.GetSession(Of Button)("ButtonRef").Name
                    ' The concept's button list is reloaded before LoadData so the new button is
                    ' in the dataset.
                    Concept.LoadButtons(False)
                    ' LoadData clears the filter, so it is applied again right after.
                    LoadData()
                    ApplyFilter()
                    ' Setting the search text raises TextChanged, which filters the grid down to
                    ' the new button's name; when the child wizard reports "Multiple Buttons" the
                    ' current search text is left as it is.
                    If Not buttonName = "Multiple Buttons" Then
                        txtSearchWords.Text = buttonName
                    End If

                End If

            End With
        End Using

    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked

        Select Case ButtonType

            Case Button.ButtonTypes.Comp, Button.ButtonTypes.VisualComp
                ' A new form is built only when none exists or the existing one is hidden; a
                ' visible one is left open and not reopened.
                If (m_CouponAdvancedSearchForm Is Nothing OrElse (Not m_CouponAdvancedSearchForm Is Nothing AndAlso Not m_CouponAdvancedSearchForm.Visible)) Then
                    m_CouponAdvancedSearchForm = New CouponAdvancedSearchForm(Concept, txtSearchWords.Text, False, Nothing, True)
                    ' The form opens at the parent form's location, owned by it.
                    m_CouponAdvancedSearchForm.Location = Me.ParentForm.Location
                    m_CouponAdvancedSearchForm.Show(Me.ParentForm)

                    ' Coupon filters go through ApplyFilterCoupon so their column names are
                    ' renamed before they reach the button grid.
                    AddHandler m_CouponAdvancedSearchForm.FilterChanged, New CouponAdvancedSearchForm.FilterChangedEventHandler(AddressOf ApplyFilterCoupon)
                End If

            Case Else
                If (m_ButtonAdvancedSearchForm Is Nothing OrElse (Not m_ButtonAdvancedSearchForm Is Nothing AndAlso Not m_ButtonAdvancedSearchForm.Visible)) Then

                    ' When a type is enforced the form is built with that type, so its filters
                    ' agree with the page's own type restriction.
                    If m_EnforceButtonType = True Then
                        m_ButtonAdvancedSearchForm = New ButtonAdvancedSearchForm(Concept, txtSearchWords.Text, True, ButtonType)
                    Else
                        m_ButtonAdvancedSearchForm = New ButtonAdvancedSearchForm(Concept, txtSearchWords.Text, False, Nothing)
                    End If

                    m_ButtonAdvancedSearchForm.Location = Me.ParentForm.Location
                    m_ButtonAdvancedSearchForm.Show(Me.ParentForm)
                    ' ApplyFilter(String) takes the form's filter text as it stands and replaces
                    ' the RowFilter built from the search box.
                    AddHandler m_ButtonAdvancedSearchForm.FilterChanged, New ButtonAdvancedSearchForm.FilterChangedEventHandler(AddressOf ApplyFilter)
                End If


        End Select

    End Sub

    Private Sub cmbPriceTiers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPriceTiers.SelectedIndexChanged

        ' Ignored while the page is loading. Otherwise the current tier follows the selection, or
        ' becomes Guid.Empty when nothing is selected, and all rows are repriced.
        If FormLoading = False Then
            If Not cmbPriceTiers.SelectedItem Is Nothing Then
                CurrentPriceTierId = DirectCast(cmbPriceTiers.SelectedItem, PriceTier).ID
            Else
                CurrentPriceTierId = Guid.Empty
            End If

            PopulatePrices()
        End If

    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        ' RowIndex is -1 for the header row, so only a double click on a data row adds the
        ' selection and finishes the wizard.
        If e.RowIndex >= 0 Then
            cmdAddButtonsToScreen_Click(sender, e)
        End If
    End Sub

    Private Sub dgvSearchResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchResults.KeyDown
        ' The key, mouse and scroll handlers all rewrite the count label from SelectedRows, for
        ' example "3 button(s) have been selected.".
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvSearchResults.KeyPress
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchResults.KeyUp
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSearchResults.MouseClick
        ' HitTest gives a RowIndex of -1 outside the data rows, so only a click on a row marks the
        ' selection as changed.
        If dgvSearchResults.HitTest(e.X, e.Y).RowIndex >= 0 Then
            dgvIsDirty = True
        End If
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSearchResults.MouseDown
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSearchResults.MouseHover
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSearchResults.MouseMove
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSearchResults.MouseUp
        ' On release over a row after a click, the remembered list is rebuilt from every selected
        ' row's ItemId. Because it is keyed by ItemId, rows that share an ItemId are all
        ' reselected later.
        If dgvSearchResults.HitTest(e.X, e.Y).RowIndex >= 0 Then
            If dgvIsDirty = True Then

                dgvSelectedRowsItemIdList.Clear()

                For Each row As DataGridViewRow In dgvSearchResults.Rows
                    If row.Selected Then
                        dgvSelectedRowsItemIdList.Add(CType(row.Cells("ItemId").Value, Guid))
                    End If
                Next
            End If
        End If
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub
    Private Sub dgvSearchResults_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvSearchResults.Scroll
        lblSelectedButtonCount.Text = dgvSearchResults.SelectedRows.Count.ToString + " " + "button(s) have been selected."
    End Sub

    Private Sub dgvSearchResults_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSearchResults.Sorted
        ' The grid builds its rows again in the new order, so the remembered selection is applied
        ' again.
        RefreshSelectedItems()
    End Sub

    Private Sub cmdRefreshList_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Cursor = Cursors.WaitCursor
        ' RefreshData is passed on to Concept.GetButtonsWithPricesDataset, and the grid is rebound
        ' to the new dataset.
        LoadData(RefreshData:=True)
        Cursor = Cursors.Default
    End Sub

#End Region

#Region "Print Balancing exploder load data and apply filters functions"

    ''' <summary>
    ''' Builds the grid from the concept's dataset, which must hold a Buttons table and a Prices
    ''' table, then fills each row's ItemPrice for the active tier. Each column named below must
    ''' exist in the Buttons table.
    ''' </summary>
    Private Sub LoadData(Optional ByVal RefreshData As Boolean = False)

        Dim ds As New DataSet

        ' Get the buttons available for the concept with the unique prices
        ds = Concept.GetButtonsWithPricesDataset(RefreshData)

        'add image column with default values into the Buttons table.
        ds.Tables("Buttons").Columns.Add("Image", GetType(Bitmap))

        For Each Row As DataRow In ds.Tables("Buttons").Rows
            ' The Disabled column is read with CBool to choose the shield icon for each row.
            Row.Item("Image") = GetImage(CBool(Row.Item("Disabled")))
        Next

        ' Set the PriceView
        PriceView = New DataView(ds.Tables("Prices"), "", "ButtonId, ItemId, PriceTierId", DataViewRowState.CurrentRows)

        ' Set the datasource for the DGV
        dgvSearchResults.DataSource = New DataView(ds.Tables("Buttons"), "", "ButtonName", DataViewRowState.CurrentRows)

        ' Set the table properties
        With dgvSearchResults
            ' The unnamed Image column is shown first, 18 pixels wide to fit the 16x16 shield.
            .Columns("Image").HeaderText = String.Empty
            .Columns("Image").DisplayIndex = 0

            .Columns("ButtonName").HeaderText = "Name"
            ' A frozen name column stays in view while the other columns scroll sideways.
            .Columns("ButtonName").Frozen = True

            .Columns("ButtonId").Visible = False

            .Columns("ButtonDescription").HeaderText = "Description"
            .Columns("ButtonDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .Columns("ButtonType").Visible = False
            .Columns("ButtonTypeName").HeaderText = "Type"

            .Columns("ItemId").Visible = False
            .Columns("ItemName").HeaderText = "Item"

            .Columns("ProjectId").Visible = False
            .Columns("ProjectName").HeaderText = "Project"

            .Columns("MajorCategoryId").Visible = False
            .Columns("MinorCategoryId").Visible = False

            ' C2 shows the price as currency with two decimals in the current culture, so 2.5
            ' shows as 2.50 with the currency sign.
            .Columns("ItemPrice").DefaultCellStyle.Format = "C2"
            .Columns("ItemPrice").HeaderText = "Price"


            .Columns("Disabled").Visible = False
        End With

        dgvSearchResults.Columns("Image").Width = 18

        ' Populate the prices based on the active price tier
        PopulatePrices()

    End Sub

    Private Sub ApplyFilter()

        ' The search words are matched with LIKE '%word%' against name, description, item and
        ' project. With no enforced type the rows are limited to Transaction, Offer, CustomText
        ' and Tender, given as their enum integers. With "cola" typed and a type enforced, the
        ' filter is the four LIKE tests joined by OR, followed by AND (ButtonType = n).
        If m_EnforceButtonType = False Then
            ApplyFilter(String.Format("(ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1} OR ButtonType = {2} OR ButtonType = {3} OR ButtonType = {4})", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Convert.ToInt32(Button.ButtonTypes.Transaction), Convert.ToInt32(Button.ButtonTypes.Offer), Convert.ToInt32(Button.ButtonTypes.CustomText), Convert.ToInt32(Button.ButtonTypes.Tender)))
        Else
            ApplyFilter(String.Format("(ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1})", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Convert.ToInt32(ButtonType)))
        End If

    End Sub


    Private Sub ApplyFilter(ByVal NewFilter As String)

        ' Nothing is bound before the first LoadData, and then there is nothing to filter.
        If dgvSearchResults.DataSource Is Nothing Then
            Exit Sub
        End If

        ' Any exception from setting the filter or reselecting rows is caught and dropped, so the
        ' page keeps running.
        Try
            DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter

            ' Changing the filter rebuilds the grid rows, so the remembered selection is applied
            ' again.
            RefreshSelectedItems()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ApplyFilterCoupon(ByVal NewFilter As String)

        ' Every "Coupon" in the text becomes "Button", so a coupon column such as CouponName
        ' becomes the grid's ButtonName.
        NewFilter = NewFilter.Replace("Coupon", "Button")

        If dgvSearchResults.DataSource Is Nothing Then
            Exit Sub
        End If

        Try
            DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter

            RefreshSelectedItems()

        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region "Copied from ButtonAllSelectButtons Module"

    ''' <summary>
    ''' Sets the page title and command texts and images from the wizard mode and the button type.
    ''' In copy mode the add command is hidden. In modify mode with SelectOnly the title asks for
    ''' buttons or comps to add to the screen, and any other mode leaves the title as it is.
    ''' </summary>
    Private Sub SetPropertiesFromResources()

        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardCopy
                Me.Title = Resources.Buttons.Text.ButtonSelectButtonCopy_Title
                cmdAddButtonsToScreen.Visible = False

            Case WizardUtilities.WizardMode.WizardModify
                cmdAddButtonsToScreen.Visible = True

                'Check if the user wants to select just one item or if they can modify just one item.
                If SelectOnly = True Then
                    Select Case ButtonType
                        Case Button.ButtonTypes.Comp, Button.ButtonTypes.VisualComp
                            Me.Title = "Select the comp(s) you want to add to the screen"
                        Case Else
                            Me.Title = "Select the button(s) you want to add to the screen"
                    End Select
                Else
                    Select Case ButtonType
                        Case Button.ButtonTypes.Comp, Button.ButtonTypes.VisualComp
                            Me.Title = Resources.Buttons.Text.ButtonSelectButtonModify_Title
                        Case Else
                            Me.Title = Resources.Buttons.Text.ButtonSelectButtonModify_Title
                    End Select
                End If

        End Select

        'Set header

        lblHeaderText.Text = Resources.Buttons.Text.ButtonSelectButton_lblSearch

        'Set add button properties
        'Add button
        Select Case ButtonType
            ' Comp and VisualComp get comp wording and coupon images, and every other type gets
            ' button wording.
            Case Button.ButtonTypes.Comp, Button.ButtonTypes.VisualComp
                cmdAddButton.Text = String.Format(Resources.Generic.Text.CmdAddObjectText, "comp")
                cmdAddButton.Description = String.Format("Create a new comp")
                cmdAddButton.Image = Resources.Coupon.Images.Coupon_Green_Add_48x48
                cmdAddButtonsToScreen.Text = "Add selected comp(s)"
                cmdAddButtonsToScreen.Description = "Add the comp(s) I've selected to my screen."
                cmdAddButtonsToScreen.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
            Case Else
                cmdAddButton.Text = String.Format(Resources.Generic.Text.CmdAddObjectText, "button")
                cmdAddButton.Description = String.Format("Create a new button")
                cmdAddButton.Image = Resources.ButtonBlue.Button_Blue_Green_Add_48x48
                cmdAddButtonsToScreen.Text = "Add selected button(s)"
                cmdAddButtonsToScreen.Description = "Add the button(s) I've selected to my screen."
                cmdAddButtonsToScreen.Image = Resources.Screens.Images.Screen_Blue_Right
        End Select


    End Sub

#End Region

#Region "Print Balancin Exploder"

    Private Sub PopulatePrices()

        For Each Row As DataRow In DirectCast(dgvSearchResults.DataSource, DataView).Table.Rows
            Dim CurrentPrice() As DataRowView = PriceView.FindRows({Row.Item("ButtonId"), Row.Item("ItemId").ToString, CurrentPriceTierId.ToString})

            If CurrentPrice.Length > 0 Then
                Row.Item("ItemPrice") = CurrentPrice(0).Item("ItemPrice")
            Else
                ' Fall back to the first price tier, otherwise set the price to 0
                Dim FirstPriceTier() As DataRowView = PriceView.FindRows({Row.Item("ButtonId"), Row.Item("ItemId").ToString, FirstPriceTierId.ToString})

                If FirstPriceTier.Length > 0 Then
                    Row.Item("ItemPrice") = FirstPriceTier(0).Item("ItemPrice")
                Else
                    Row.Item("ItemPrice") = 0.0
                End If

            End If
        Next

        ' Repaints the grid so the new prices show without rebinding.
        dgvSearchResults.Refresh()

    End Sub

#End Region

#Region "Utility functions"

    ''' <summary>
    ''' Marks each grid row selected exactly when its ItemId is in the remembered list; an empty
    ''' list clears the whole selection.
    ''' </summary>
    Private Sub RefreshSelectedItems()

        For Each row As DataGridViewRow In dgvSearchResults.Rows
            If dgvSelectedRowsItemIdList.Contains(CType(row.Cells("ItemId").Value, Guid)) Then
                row.Selected = True
            Else
                row.Selected = False
            End If

        Next

    End Sub

    Private Sub CreateButtonsDictionary()

        ' Added only when missing, so a dictionary that is already in the session is kept.
        If Not Frame.WizardSession.Contains("ButtonsRef") Then
            Frame.WizardSession.Add("ButtonsRef", New Dictionary(Of System.Guid, Button))
        End If

    End Sub

    Private Sub CreateDefaultButtonSizeRef()

        If Not Frame.WizardSession.Contains("ButtonsSizeRef") Then
            ' New on an enum gives its zero value, which is index 0, the first entry of the size
            ' combo.
            Frame.WizardSession.Add("ButtonsSizeRef", New ButtonProperties.ButtonSizes)
        End If

    End Sub

    Private Sub PopulateButtonSizesComboBox()

        ' The order of these entries is the size index stored by cmdAddButtonsToScreen_Click, and
        ' index 0 is selected so a size is always chosen.
        If cmbBtnSizes.Items.Count < 1 Then
            With cmbBtnSizes.Items
                .Add("Single High, Single Wide")
                .Add("Double High, Single Wide")
                .Add("Single High, Double Wide")
                .Add("Double High, Double wide")
            End With
            cmbBtnSizes.SelectedIndex = 0
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Frees the two shield bitmaps that GetImage handed out to every grid row.
    ''' </summary>
    Private Sub ButtonSelectButtons_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub
End Class
