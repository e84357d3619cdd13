' A wizard page for advanced menu options: seat-selection override, club account lookup, the
' handheld flag and the handheld send option. On each page enter it sets the titles and help text,
' rebuilds the send-option combo, then copies values from the session menu into the controls. On
' leave it writes the control values back to that same object. The menu is read from the frame
' session under "MenuRef" on every access, so edits go to the object that other pages share.
Imports TorreTo.Data, TorreTo.Shell.Dialog, TorreTo.Shell.Wizard
Public Class MenuEnterAdvancedProperties3

    Private ReadOnly Property Menu() As Cyvofen.MELVAVEL.DataObjects.Menu
        Get
            ' There is no cached copy; each use fetches the session object again, so writes in the
            ' leave handler change the shared menu directly.
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Menu)("MenuRef")
        End Get
    End Property

#Region " Page Events "

    Private Sub MenuEnterAdvancedProperties3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' The next page is set on load and again on enter, so navigation still points at page 4
        ' after returning to this page.
        SetNextPage()
    End Sub
    Private Sub MenuEnterAdvancedProperties3_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        LoadCombo()

        With Me.Menu
            Me.ckOverrideSeatSelection.Checked = .DisableForcedSeatSelection
            Me.ckClubAccountLookup.Checked = .DisableClubLookup
            Me.ckHandHeldMenu.Checked = .IsHandHeldMenu
            Me.cmbHTTSendOption.SelectedValue = CInt(.HandHeldSendOption)
            ' The send option can be edited only for handheld menus; the click handler on the
            ' checkbox keeps this in step afterwards.
            Me.cmbHTTSendOption.Enabled = .IsHandHeldMenu
        End With

        SetNextPage()
    End Sub
    Private Sub MenuEnterAdvancedProperties3_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        With Me.Menu
            .DisableForcedSeatSelection = Me.ckOverrideSeatSelection.Checked
            .DisableClubLookup = Me.ckClubAccountLookup.Checked
            .IsHandHeldMenu = Me.ckHandHeldMenu.Checked
            ' The value is saved even when the combo is disabled. If no row is selected,
            ' SelectedValue is Nothing and CInt turns it into 0.
            .HandHeldSendOption = CInt(Me.cmbHTTSendOption.SelectedValue)
        End With
    End Sub
#End Region

#Region " Object Events "

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
    Private Sub ckHandHeldMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckHandHeldMenu.Click
        Me.cmbHTTSendOption.Enabled = Me.ckHandHeldMenu.Checked
    End Sub

#End Region

#Region " Methods "

    Private Sub SetNextPage()
        Me.NextPage = GetType(MenuEnterAdvancedProperties4)
    End Sub
    Private Sub SetPropertiesFromResources()
        Me.Title = "Advanced properties 3 of 6 (optional)"

        '' Set the header title.
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")

            ' Add and Copy both show "Adding". Any other mode leaves HeaderTitle as it was.
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                Me.HeaderTitle = _
                    String.Format("Adding '{0}'", DirectCast(Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Menu)("MenuRef"), NamedObject).Name)

            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = _
                    String.Format("Managing '{0}'", DirectCast(Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Menu)("MenuRef"), NamedObject).Name)
        End Select

        Me.Frame.HelpDialog.Title = Me.lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub
    Private Sub LoadCombo()

        Dim dtMLCType As New DataTable

        ' dispose off the combo datasource object to avoid unwanted attachments on clear.
        If Me.cmbHTTSendOption.DataSource IsNot Nothing Then
            ' Entering the page rebuilds the list each time, so the previous view is disposed and
            ' unbound before a new table is attached.
            DirectCast(Me.cmbHTTSendOption.DataSource, DataView).Dispose()
            Me.cmbHTTSendOption.DataSource = Nothing
        End If

        Dim dr As DataRow

        With dtMLCType.Columns
            .Add("Number", GetType(Integer))
            .Add("Description")
            .Add("Sequence", GetType(Integer))
        End With

        ' Each row pairs an enum value (the stored value) with its display text. Sequence sets the
        ' order shown in the list.
        dr = dtMLCType.NewRow()
        dr("Number") = Cyvofen.MELVAVEL.DataObjects.Menu.HandHeldSendOptions.SendPaySessionEnd
        dr("Description") = "0 - Open,Send,Pay,Print,Cash"
        dr("Sequence") = 0
        dtMLCType.Rows.Add(dr)

        dr = dtMLCType.NewRow()
        dr("Number") = Cyvofen.MELVAVEL.DataObjects.Menu.HandHeldSendOptions.SendPrintSessionEnd
        dr("Description") = "1 - Open,Send,Print"
        dr("Sequence") = 1
        dtMLCType.Rows.Add(dr)

        dr = dtMLCType.NewRow()
        dr("Number") = Cyvofen.MELVAVEL.DataObjects.Menu.HandHeldSendOptions.SendSessionEnd
        dr("Description") = "2 - Open,Send"
        dr("Sequence") = 2
        dtMLCType.Rows.Add(dr)

        dr = dtMLCType.NewRow()
        dr("Number") = Cyvofen.MELVAVEL.DataObjects.Menu.HandHeldSendOptions.SendMessage
        dr("Description") = "3 - Open"
        dr("Sequence") = 3
        dtMLCType.Rows.Add(dr)

        With Me.cmbHTTSendOption
            ' The view uses an empty filter and sorts by Sequence ascending, so the rows appear in
            ' order 0 to 3 whatever the enum numbers are.
            .DataSource = New DataView(dtMLCType, String.Empty, "Sequence", DataViewRowState.CurrentRows)
            .DisplayMember = "Description"
            .ValueMember = "Number"
        End With

    End Sub

#End Region

End Class
