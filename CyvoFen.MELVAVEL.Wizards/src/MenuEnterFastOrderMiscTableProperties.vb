''' <summary>
''' A wizard page that edits the fast-order and misc-table settings of the menu object held in the
''' wizard session under "MenuRef". On entering, it sets the titles and help text, rebuilds the
''' order-type combo and copies the menu's flags into the controls. On leaving, it writes the
''' controls back to that same menu object. The chosen order type decides whether the
''' hold-prep-ticket box can be used, and the number of active languages on the session's concept
''' decides the next page.
''' </summary>
Public Class MenuEnterFastOrderMiscTableProperties
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "
    Private ReadOnly Property Menu As DataObjects.Menu
        Get
            ' The menu is read from the session on every access, so all reads and writes in this
            ' page go to the shared session object.
            Return Frame.GetSession(Of DataObjects.Menu)("MenuRef")
        End Get
    End Property

#End Region

#Region " Form Events "

    Private Sub MenuEnterFastOrderMiscTableProperties_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' This is called on Load and again on each page enter, so the next page follows the
        ' active-language count at the time the page is shown.
        SetNextPage()
    End Sub

    Private Sub MenuEnterFastOrderMiscTableProperties_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' The combo must be bound before SelectedValue is set below, or there is no Number column
        ' for the value to match. Setting SelectedValue then raises SelectedValueChanged, which
        ' can uncheck the hold-prep box loaded on the line before.
        LoadCombo()

        With Menu
            ckSuperFastOrder.Checked = Menu.IsSuperFastOrder
            ckHoldPrepTicketUntilPaid.Checked = Menu.HoldPrepTicketUntilPaid
            ckSetRegularTableCostCenterFromMenu.Checked = Menu.SetRegularTableCostCenterFromMenu
            cmbFastOrderOrderType.SelectedValue = CInt(Menu.FastFoodOrderType)
        End With

        SetNextPage()
    End Sub

    Private Sub MenuEnterFastOrderMiscTableProperties_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        With Menu
            .IsSuperFastOrder = ckSuperFastOrder.Checked
            .HoldPrepTicketUntilPaid = ckHoldPrepTicketUntilPaid.Checked
            .SetRegularTableCostCenterFromMenu = ckSetRegularTableCostCenterFromMenu.Checked
            ' SelectedValue is an Object holding the Int32 from the Number column, and it is
            ' converted implicitly into the order-type property.
            .FastFoodOrderType = cmbFastOrderOrderType.SelectedValue
        End With
    End Sub

    Private Sub lnkHelp_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Methods "

    Private Sub cmbFastOrderOrderType_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbFastOrderOrderType.SelectedValueChanged
        Try
            ' For example, choosing "2 - Fast Order" disables and unchecks the box, so leaving the
            ' page stores HoldPrepTicketUntilPaid as False. Any exception from the comparison is
            ' ignored, and the box keeps its state.
            If cmbFastOrderOrderType.SelectedValue = DataObjects.Menu.FastFoodOrderTypes.MiscTable Then
                ckHoldPrepTicketUntilPaid.Enabled = True
            Else
                ckHoldPrepTicketUntilPaid.Enabled = False
                ckHoldPrepTicketUntilPaid.Checked = False
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub SetNextPage()
        ' With more than one active language, the menu and the page that should follow are stored
        ' in the wizard session, and the wizard routes through the language-string page first.
        If Frame.GetSession(Of DataObjects.Concept)("ConceptRef").Languages.GetActive.Count > 1 Then
            Frame.WizardSession("DeployableObjectRef") = Menu
            Frame.WizardSession("NextPage") = GetType(MenuEnterAdvancedProperties1)
            NextPage = GetType(LanguageEnterLanguageString)
        Else
            Me.NextPage = GetType(MenuEnterAdvancedProperties1)
        End If
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Advanced properties for fast order and misc table"

        Dim mode As WizardUtilities.WizardMode = Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")

        ' Only WizardModify gives "Managing"; every other mode gives "Adding".
        If mode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Menu.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Menu.Name)
        End If

        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

    Private Sub LoadCombo()
        Dim enumValue As Int32
        Dim dtblType As New DataTable
        Dim dtblRow As DataRow

        ' The page runs this on every enter, so the previous view is disposed and detached before
        ' a new table is bound.
        If Not cmbFastOrderOrderType.DataSource Is Nothing Then
            CType(cmbFastOrderOrderType.DataSource, DataView).Dispose()
            cmbFastOrderOrderType.DataSource = Nothing
        End If

        With dtblType.Columns
            .Add("Number", GetType(Int32))
            .Add("Description")
            .Add("Sequence", GetType(Int32))
        End With

        ' Only MiscTable and FastOrder get rows, and other enum members are skipped. The Sequence
        ' column, not the enum values, puts Misc Table first.
        For Each enumValue In [Enum].GetValues(GetType(Cyvofen.MELVAVEL.DataObjects.Menu.FastFoodOrderTypes))
            Select Case enumValue
                Case Cyvofen.MELVAVEL.DataObjects.Menu.FastFoodOrderTypes.MiscTable
                    dtblRow = dtblType.NewRow
                    dtblRow("Number") = enumValue
                    dtblRow("Description") = "1 - Misc Table"
                    dtblRow("Sequence") = 1
                    dtblType.Rows.Add(dtblRow)
                Case Cyvofen.MELVAVEL.DataObjects.Menu.FastFoodOrderTypes.FastOrder
                    dtblRow = dtblType.NewRow
                    dtblRow("Number") = enumValue
                    dtblRow("Description") = "2 - Fast Order"
                    dtblRow("Sequence") = 2
                    dtblType.Rows.Add(dtblRow)
            End Select
        Next

        ' The empty filter keeps every row, and sorting by Sequence fixes the display order.
        cmbFastOrderOrderType.DataSource = New DataView(dtblType, String.Empty, "Sequence", DataViewRowState.CurrentRows)
        cmbFastOrderOrderType.DisplayMember = "Description"
        cmbFastOrderOrderType.ValueMember = "Number"

    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        Dim sb As New System.Text.StringBuilder

        ' The builder is never written to, so the label is cleared and hidden, and the form is
        ' always reported valid.
        lblErrorMessage.Text = String.Empty
        lblErrorMessage.Text = sb.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return valid
    End Function

#End Region

End Class
