Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Names the taxes of the tier, one grid row a tax level. Tax numbers follow the row order, 1 to
''' at most TaxTier.TaxLevelCount, as the category and menu tax pages expect.
''' </summary>
Public Class TaxTierEnterTaxLevel

    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private Sub TaxTierEnterTaxLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        ' The next page is always the minor category taxes page, whatever the mode.
        Me.NextPage = GetType(TaxTierEnterMinorCategoryTaxes)
    End Sub

    Private Sub TaxTierEnterTaxLevel_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Set up taxes"
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, TaxTier.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, TaxTier.Name)
        End If
        lblDescription.Text = Resources.Taxes.Text.TaxTierEnterTaxLevels_DescriptionText
        linkHowAreTaxesUsed.Text = Resources.Taxes.Text.TaxTierEnterTaxLevels_HelpLinkText
        ' The help dialog belongs to the frame and other pages set their own text in it, so its
        ' title and text are set again on each entry.
        Frame.HelpDialog.Title = linkHowAreTaxesUsed.Text
        Frame.HelpDialog.HelpText = Resources.Taxes.Text.TaxTierEnterTaxLevels_HelpText
        lblErrorMessage.Visible = False

        ' Cleared and refilled from the tier; each Rows.Add raises RowsAdded, which renumbers the
        ' TaxNumber column.
        dgvTaxLevels.Rows.Clear()
        For Each level As TaxLevel In TaxTier.TaxLevels
            dgvTaxLevels.Rows.Add(level.TaxNumber, level.Name)
        Next
    End Sub

    Private Sub TaxTierEnterTaxLevel_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' When validation fails, the tier's levels are left as they were.
        If Not ValidateForm() Then Return
        Dim names As List(Of String) = WizardUtilities.GridNames(dgvTaxLevels, "TaxName")
        With TaxTier.TaxLevels
            ' Existing levels are renamed in place, new rows become new levels and levels past the
            ' last row are removed (and deleted on save).
            For i As Integer = 0 To names.Count - 1
                If i < .Count Then
                    .Item(i).Name = names(i)
                    ' Numbers are reassigned from the row position. For example, with two existing
                    ' levels and three names, the two levels are renamed and numbered 1 and 2, and
                    ' a third level is added as number 3.
                    .Item(i).TaxNumber = i + 1
                Else
                    .Add(New TaxLevel(names(i), i + 1))
                End If
            Next
            ' Surplus levels are removed from the end. For example, four levels and two names
            ' remove levels 4 and 3.
            Do While .Count > names.Count
                .Remove(.Item(.Count - 1), True)
            Loop
        End With
    End Sub

    ' UserAddedRow too: Mono adds the new row after a typed row without RowsAdded.
    Private Sub dgvTaxLevels_RowsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvTaxLevels.RowsAdded, dgvTaxLevels.UserDeletedRow, dgvTaxLevels.UserAddedRow
        ' Rewrites the TaxNumber column after rows are added or deleted, so the numbers shown
        ' follow the row order that the leave handler saves.
        WizardUtilities.NumberRows(dgvTaxLevels, "TaxNumber")
    End Sub

    Private Sub linkHowAreTaxesUsed_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkHowAreTaxesUsed.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim sb As New System.Text.StringBuilder
        Dim names As List(Of String) = WizardUtilities.GridNames(dgvTaxLevels, "TaxName")

        ' An empty grid and one with more names than TaxTier.TaxLevelCount each add a message. The
        ' result of CheckNames is appended as well, so all problems are shown together.
        If names.Count < 1 Then sb.AppendLine("* At least one tax must be entered.")
        If names.Count > DataObjects.TaxTier.TaxLevelCount Then sb.AppendLine(String.Format("* A tax tier holds at most {0} taxes.", DataObjects.TaxTier.TaxLevelCount))
        sb.Append(WizardUtilities.CheckNames(names, "tax"))

        lblErrorMessage.Text = sb.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        ' True only when none of the checks added text.
        Return sb.Length = 0
    End Function

End Class
