' Shows, for the item being edited, which tax levels apply under each active tax tier of its
' concept, and sets where the wizard goes next. On each page entry the page sets its titles and
' help, loads the active tiers into the combo and hides every tax checkbox. Selecting the first
' tier then fires the selection handler, which shows and ticks only that tier's levels. Concept,
' item and mode are read from the frame's shared session under fixed keys.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Windows.Forms
Imports TorreTo.Shell.Wizard
Imports WizardUtilities

Public Class ItemViewTaxTiers


#Region " Private Properties "
    Private ReadOnly Property Concept As Concept
        Get
            ' Read from the session on every access rather than cached, so a change to the session
            ' entry is seen at once.
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Item As Item
        Get
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

#Region " Event Handlers "

    Private Sub ItemViewTaxTiers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        ' Run on both load and page entry so the session entries it writes are refreshed each time
        ' the page is shown.
        Me.SetNextPage()
    End Sub
    Private Sub ItemViewTaxTiers_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResource()
        LoadData()
        Me.SetNextPage()
    End Sub

    ''' <summary>
    ''' Load tax settings based on the selected tax tier.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbTaxTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxTiers.SelectedIndexChanged
        If cmbTaxTiers.SelectedIndex >= 0 Then
            Dim selectedTier As TaxTier = cmbTaxTiers.SelectedItem
            Dim taxes As Dictionary(Of Integer, Boolean)
            ' Controls named ckTax1 to ckTaxN must exist in flpTaxFlags, or the cast fails.
            For ii As Integer = 1 To DataObjects.TaxTier.TaxLevelCount
                With CType(Me.flpTaxFlags.Controls("ckTax" & ii.ToString), CheckBox)
                    .Visible = False
                    .Enabled = False
                End With
            Next

            ' The lookup below expects an entry for every level's TaxNumber; a missing key throws.
            taxes = selectedTier.GetItemTaxes(Item)

            For Each tl As TaxLevel In CType(cmbTaxTiers.SelectedItem, TaxTier).TaxLevels
                With CType(Me.flpTaxFlags.Controls("ckTax" & tl.TaxNumber.ToString), CheckBox)
                    .Text = tl.Name
                    ' Boxes are made visible but stay disabled, so the page only displays the
                    ' flags.
                    .Visible = True
                    .Checked = taxes.Item(tl.TaxNumber)
                End With
            Next
        End If
    End Sub

    Private Sub cmdSwitchToTaxLevels_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSwitchToTaxLevels.Click
        ' Opens the ItemEnterTaxes page, where taxes are entered by level instead of by tier.
        Me.Frame.Go(GetType(ItemEnterTaxes))
    End Sub

    Private Sub lblHelpText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Helper Functions "
    Private Sub LoadData()
        'Load Taxtiers
        Concept.LoadTaxTiers(False)
        Me.cmbTaxTiers.Items.Clear()
        Me.cmbTaxTiers.Items.AddRange(Concept.TaxTiers.GetActive.ToArray)

        'hide and disable all taxes
        For i As Integer = 1 To DataObjects.TaxTier.TaxLevelCount
            With CType(Me.flpTaxFlags.Controls("ckTax" & i.ToString), CheckBox)
                .Visible = False
                .Enabled = False
            End With
        Next

        'Load first taxcheck boxes
        If cmbTaxTiers.Items.Count > 0 Then
            ' Setting the index raises SelectedIndexChanged, which fills the checkboxes for this
            ' tier.
            cmbTaxTiers.SelectedIndex = 0
        Else
            ' With no active tiers, every checkbox stays hidden and only the note is shown.
            lblNote.Visible = True
        End If
    End Sub

    Private Sub SetNextPage()
        ' For example, a copy without CopyAdvanced stores ItemSaveExit, while add or modify mode
        ' always stores ItemSelectAdvancedOptions.
        If Me.Frame.WizardSession("CopyAdvanced") = True OrElse Not Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            Me.Frame.WizardSession("WizardPage") = GetType(ItemSelectAdvancedOptions)
        Else
            Me.Frame.WizardSession("WizardPage") = GetType(ItemSaveExit)
        End If
        Me.Frame.WizardSession("DeployableRef") = Item
        ' The immediate next page is always the subscription page, whatever page type was stored
        ' above.
        Me.NextPage = GetType(ProjectSelectProjectSubscription)
    End Sub

    Private Sub SetPropertiesFromResource()

        Me.Title = "Tax Tiers"
        ' Any mode other than modify, including copy, gets the "Adding" header.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of DataObjects.Item)("ItemRef").Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of DataObjects.Item)("ItemRef").Name)
        End If

        Me.Frame.HelpDialog.Title = Me.lblHelpText.Text
        Me.Frame.HelpDialog.HelpText = Resources.Items.Text.ItemViewTaxTiers_HelpText

        Me.cmdSwitchToTaxLevels.Image = Resources.PNG_eVista_48x48.secure_yellow_48x48
    End Sub
#End Region

End Class
