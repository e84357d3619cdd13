' Wizard page that lists the concept's active discount tiers in a combo box and, for the chosen
' tier, shows one checkbox per discount level, ticked from the current item's discounts. The item
' and concept come from the frame session under "ItemRef" and "ConceptRef". Load picks the next
' page once. Each page entry refreshes the header and help and rebuilds the tier list. Setting the
' combo selection then runs SelectedIndexChanged, which redraws the checkboxes.
Imports TorreTo.Shell

<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemViewDiscountTiers
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "
    ''' <summary>
    ''' Reads the item from the session on every call, so the header always uses the item's current
    ''' name.
    ''' </summary>
    Private ReadOnly Property ItemName As String
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef").Name
        End Get
    End Property
#End Region

#Region " Form Events "

    Private Sub ItemsViewDiscountTiers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        'Which page does the next go to depends on whether taxes are being overridden at the item level
        If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef").UseTaxOverrides Then
            ' When the item overrides taxes, the wizard goes to tax entry next instead of the tax
            ' tier view.
            NextPage = GetType(ItemEnterTaxes)
        Else
            NextPage = GetType(ItemViewTaxTiers)
        End If
    End Sub

    '''<summary>
    ''' Update the form's display depending on the wizard's mode.
    '''</summary>
    Private Sub ItemsViewDiscountTiers_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResources()

        'Load tiers
        cmbDiscountTiers.Items.Clear()

        ' Only tiers that GetActive returns are offered, so inactive tiers never appear in the
        ' list.
        With Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            .LoadDiscountTiers(False)
            cmbDiscountTiers.Items.AddRange(.DiscountTiers.GetActive.ToArray)
        End With

        If cmbDiscountTiers.Items.Count > 0 Then
            ' Clearing the items reset the index to -1, so setting 0 always raises
            ' SelectedIndexChanged, which builds the checkboxes for the first tier.
            cmbDiscountTiers.SelectedIndex = 0
        Else
            'No tiers available
            lblNote.Visible = True

            'Hide the checkboxes
            For i As Integer = 1 To DataObjects.DiscountTier.DiscountLevelCount
                ' The panel must hold checkboxes named ckDiscount1 through ckDiscountN, where N is
                ' DiscountLevelCount. If one is missing, the lookup gives Nothing and the next
                ' line throws.
                With CType(flpDiscountFlags.Controls.Item("ckDiscount" & i.ToString), CheckBox)
                    .Visible = False
                    .Enabled = False
                End With
            Next i

        End If

    End Sub
#End Region

#Region " Control Events "

    Private Sub cmbDiscountTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiscountTiers.SelectedIndexChanged
        ' The -1 index seen right after Clear is skipped here.
        If cmbDiscountTiers.SelectedIndex >= 0 Then
            'Load discounts for selected tier
            Dim DiscountTier As Cyvofen.MELVAVEL.DataObjects.DiscountTier = CType(cmbDiscountTiers.SelectedItem, Cyvofen.MELVAVEL.DataObjects.DiscountTier)

            'Hide check box controls.
            For i As Integer = 1 To DataObjects.DiscountTier.DiscountLevelCount
                ' All boxes are hidden first, so levels from a previously selected tier don't stay
                ' on screen.
                With CType(flpDiscountFlags.Controls.Item("ckDiscount" & i.ToString), CheckBox)
                    .Visible = False
                    .Enabled = False
                End With
            Next i

            ' The result is indexed by discount number. A level with DiscountNumber 3 maps to
            ' ckDiscount3 and takes its checked state from iDiscounts(3).
            Dim iDiscounts = DiscountTier.GetItemDiscounts(Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef"))
            For Each lvl In CType(cmbDiscountTiers.SelectedItem, Cyvofen.MELVAVEL.DataObjects.DiscountTier).DiscountLevels
                With CType(flpDiscountFlags.Controls.Item("ckDiscount" & lvl.DiscountNumber.ToString), CheckBox)
                    .Text = lvl.Name
                    ' Enabled stays False from the reset above, so these boxes only display the
                    ' item's discounts.
                    .Visible = True
                    .Checked = iDiscounts(lvl.DiscountNumber)

                End With

            Next lvl

        End If

    End Sub


    Private Sub cmdSwitchToDiscountLevels_Click(sender As System.Object, e As System.EventArgs) Handles cmdSwitchToDiscountLevels.Click
        ' Goes straight to the discount entry page instead of using the NextPage chosen at load.
        Frame.Go(GetType(ItemEnterDiscounts))
    End Sub

    Private Sub lblHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHelpText.LinkClicked
        Frame.HelpDialog.Show()
    End Sub
#End Region

#Region " Methods "

    Private Sub SetPropertiesFromResources()

        Me.Title = "Discount Tiers"
        ' Modify mode uses the "Managing" header only when the concept already has items; every
        ' other case uses "Adding".
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Items.Count > 0 Then
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ItemName)
            Else
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ItemName)
            End If
        Else
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ItemName)
        End If

        ' The help dialog opened by the link uses the link's own text as its title.
        Frame.HelpDialog.Title = lblHelpText.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Items.Text.ItemViewDiscountTiers_HelpText

        'Populate the command button image
        cmdSwitchToDiscountLevels.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48


    End Sub

#End Region

End Class
