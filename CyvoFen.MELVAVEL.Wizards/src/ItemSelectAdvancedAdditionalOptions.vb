''' <summary>
''' A wizard page for editing the optional advanced figures of an item (plate cost, whether that
''' cost comes from the recipe, covers, points and batch multiplier). The item, the wizard mode and
''' the concept are all read from the frame's session, so each property access fetches the shared
''' object again and no copy is kept on the page. On entry the page fills its controls from the
''' item. Before it can be left, ValidateForm checks the text boxes. On leaving, the page writes the
''' controls back into the same session item for later pages. In multi-record change mode the next
''' page is the save and exit page; otherwise it is a second advanced-options page.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemSelectAdvancedAdditionalOptions
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private ReadOnly Property Item() As DataObjects.Item
        Get
            ' The item is looked up by the "ItemRef" key on every access, so whatever object the
            ' session holds at that moment is the one read and written.
            Return Me.Frame.GetSession(Of DataObjects.Item)("ItemRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub ItemSelectAdvancedAdditionalOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Multi-record changes skip the second advanced page and go straight to saving.
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            Me.NextPage = GetType(ItemSaveExit)
        Else
            Me.NextPage = GetType(ItemSelectAdvancedAdditionalOptions2)
        End If

        ' Setting this makes the frame run ValidateForm before the page can be left.
        Me.MustValidateForm = True
    End Sub

    Private Sub ItemSelectAdvancedAdditionalOptions_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        lblErrorMessage.Visible = False
        SetPropertiesFromResources()

        ' The controls are refilled on every entry, so edits made on other pages to the same item
        ' show up here.
        ItemPropertiesToGui(Item)
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Set up advanced item properties (optional)"
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Or WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            ' In modify or multi-record modes, the header says "Managing" only if the concept
            ' already has items; an empty concept is still treated as an add.
            If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").Items.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Item.Name)
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Item.Name)
            End If
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Item.Name)
        End If
        ' Pre-64x export concepts use a wider, asymmetric covers range, and the label shows it to
        ' match the check in ValidateForm.
        If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x Then
            lblHowManyCoversDoesThisItemAddToCoverCount.Text = "How many covers does this item add to the cover count? (-9.9 through 12.5)"
        End If

        'set help link information
        Me.Frame.HelpDialog.Title = lnkHelpLink.Text
        Me.Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

    Private Sub ItemSelectAdvancedAdditionalOptions_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' This write-back is what carries the page's edits to the following pages, since they read
        ' the same session item.
        GuiToItemProperties(Item)
    End Sub

#Region "Mapping"


    Private Sub ItemPropertiesToGui(ByVal Properties As DataObjects.Item)
        'maps the DataObjects.Item to the specific gui controls on the wizard page

        With Properties
            ckFoodCostFromRecipe.Checked = .FoodCostFromRecipe

            txtBatchMultiplier.Text = .BatchMultiplier
            txtFoodCost.Text = .FoodCost
            ' One decimal place at most; for example 2.46 shows as "2.5".
            txtCovers.Text = Format(.Covers, "##.#")

            ' For concepts other than pre-64x, whole numbers get the culture's decimal separator
            ' plus "0" appended, so 3 displays as "3.0". Text left empty by the format stays
            ' blank.
            If Not Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x AndAlso (txtCovers.Text <> String.Empty And Not txtCovers.Text.Contains(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)) Then txtCovers.Text &= Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "0"

            txtPoints.Text = Format(.Points, "##.##")


        End With
    End Sub

    Private Sub GuiToItemProperties(ByVal Properties As DataObjects.Item)
        'Maps gui collected properties into the DataObjects.Item
        With Properties
            .FoodCostFromRecipe = ckFoodCostFromRecipe.Checked

            ' Blank text stores 0 rather than leaving the previous cost in place.
            If txtFoodCost.Text.Length > 0 Then .FoodCost = Decimal.Parse(txtFoodCost.Text) Else .FoodCost = 0

            ' The value is rounded to one decimal, as "##.#" would show it, before it is stored.
            ' Blank text stores 0.
            If txtCovers.Text.Length > 0 Then .Covers = Decimal.Round(Decimal.Parse(txtCovers.Text), 1, MidpointRounding.AwayFromZero) Else .Covers = 0

            ' Points are rounded to two decimals, with halves going away from zero, so 1.235 is
            ' stored as 1.24.
            If txtPoints.Text.Length > 0 Then .Points = Decimal.Round(Decimal.Parse(txtPoints.Text), 2, MidpointRounding.AwayFromZero) Else .Points = 0

            ' CDec parses using the current culture, and blank text stores 0.
            If txtBatchMultiplier.Text.Length > 0 Then .BatchMultiplier = CDec(txtBatchMultiplier.Text) Else .BatchMultiplier = 0

        End With
    End Sub
#End Region
#Region "Validation"
    Public Overrides Function ValidateForm() As Boolean
        'if .MustValidateForm = true on enter this method will automatically be called
        Dim isValid As Boolean = True
        Dim msg As New System.Text.StringBuilder()

        If txtFoodCost.Text.Length > 0 Then
            If Decimal.TryParse(txtFoodCost.Text, Nothing) = False Then
                msg.AppendLine("* Plate cost must be numeric")
                isValid = False
            Else
                ' Both ends are inclusive, so 0 and 100 pass.
                If Decimal.Parse(txtFoodCost.Text) > 100 Or Decimal.Parse(txtFoodCost.Text) < 0 Then
                    msg.AppendLine("* Plate cost must be between 1 and 100")
                    isValid = False
                End If
            End If

        End If

        If txtCovers.Text.Length > 0 Then
            If Decimal.TryParse(txtCovers.Text, Nothing) = False Then
                msg.AppendLine("* Number of covers must be numeric")
                isValid = False

            ElseIf Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x Then
                ' Pre-64x concepts accept -9.9 through 12.5 inclusive; other concepts accept -10
                ' through 10 inclusive.
                If CDbl(Decimal.Parse(txtCovers.Text)) > 12.5 Or CDbl(Decimal.Parse(txtCovers.Text)) < -9.9 Then
                    msg.AppendLine("* Number of covers must be between -9.9 and 12.5")
                    isValid = False
                End If
            Else
                If CDbl(Decimal.Parse(txtCovers.Text)) > 10 Or CDbl(Decimal.Parse(txtCovers.Text)) < -10 Then
                    msg.AppendLine("* Number of covers must be between -10.0 and 10.0")
                    isValid = False
                End If
            End If


            If txtCovers.Text.IndexOf(".") >= 0 Then
                ' IndexOf is zero-based while Mid is one-based, so the extracted tail starts at
                ' the dot itself. "3.5" yields ".5" (length 2) and passes, while "3.25" yields
                ' ".25" (length 3) and fails.
                If Len(Mid(txtCovers.Text, txtCovers.Text.IndexOf(".") + 1)) > 2 Then
                    msg.AppendLine("* Number of covers must have a maximum of one decimal place (##.#).")
                    isValid = False
                End If
            End If


        End If

        If txtPoints.Text.Length > 0 Then
            If Decimal.TryParse(txtPoints.Text, Nothing) = False Then
                msg.AppendLine("* Number of points must be numeric")
                isValid = False
            Else
                ' Points from 0 through 10 inclusive pass.
                If Decimal.Parse(txtPoints.Text) > 10 Or Decimal.Parse(txtPoints.Text) < 0 Then
                    msg.AppendLine("* Number of points must be between 1 and 10")
                    isValid = False
                End If
            End If

        End If

        If txtBatchMultiplier.Text.Length > 0 AndAlso Not IsNumeric(txtBatchMultiplier.Text) Then
            msg.AppendLine("* Batch multiplier must be numeric")
            isValid = False
        End If

        ' All failures are collected into one message, and the label is shown only when at least
        ' one line was added.
        lblErrorMessage.Text = msg.ToString
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return isValid
    End Function

#End Region


    Private Sub ckFoodCostFromRecipe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFoodCostFromRecipe.CheckedChanged
        ' When the cost comes from the recipe, the manual cost box is locked, but its text is
        ' still parsed and stored on leaving.
        txtFoodCost.Enabled = Not ckFoodCostFromRecipe.Checked
    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

End Class
