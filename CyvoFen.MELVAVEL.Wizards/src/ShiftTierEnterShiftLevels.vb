Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Names the shifts of the tier, one grid row a shift. Shift numbers follow the row order, 1 to
''' at most ShiftTier.ShiftLevelCount, as the price level page expects.
''' </summary>
Public Class ShiftTierEnterShiftLevels

    ''' <summary>
    ''' Reads the tier from the wizard session on every access, so this page always works on the
    ''' same shared ShiftTier object that the later pages and the save page use.
    ''' </summary>
    Private ReadOnly Property ShiftTier() As ShiftTier
        Get
            Return Frame.GetSession(Of ShiftTier)("ShiftTierRef")
        End Get
    End Property

    ''' <summary>
    ''' NextPage is fixed here, so leaving this page always leads to the price level page.
    ''' </summary>
    Private Sub ShiftTierEnterShiftLevels_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        Me.NextPage = GetType(ShiftTierEnterPriceLevels)
    End Sub

    ''' <summary>
    ''' Help title and text are set on every entry because the frame's help dialog is shared by all
    ''' pages.
    ''' </summary>
    Private Sub ShiftTierEnterShiftLevels_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Name the shifts"
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ShiftTier.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, ShiftTier.Name)
        End If
        lnkHelpText.Text = Resources.Shifts.Text.ShiftTierEnterShiftLevels_HelpLinkText
        Frame.HelpDialog.Title = lnkHelpText.Text
        Frame.HelpDialog.HelpText = Resources.Shifts.Text.ShiftTierEnterShiftLevels_HelpText
        lblErrorMessage.Visible = False

        ' Clearing first stops re-entry from adding the rows a second time. Each Add raises
        ' RowsAdded, which renumbers the rows.
        dgvShiftLevels.Rows.Clear()
        For Each shift As ShiftLevel In ShiftTier.Shifts
            dgvShiftLevels.Rows.Add(shift.ShiftNumber, shift.Name)
        Next
    End Sub

    ''' <summary>
    ''' If validation fails, the tier is left untouched.
    ''' </summary>
    Private Sub ShiftTierEnterShiftLevels_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If Not ValidateForm() Then Return
        Dim names As List(Of String) = WizardUtilities.GridNames(dgvShiftLevels, "ShiftName")
        With ShiftTier.Shifts
            ' Existing shifts are renamed in place, new rows become new shifts and shifts past the
            ' last row are removed (and deleted on save).
            For i As Integer = 0 To names.Count - 1
                If i < .Count Then
                    .Item(i).Name = names(i)
                    ' The number is reset from the row position, so deleting a middle row shifts
                    ' the numbers of the later shifts down.
                    .Item(i).ShiftNumber = i + 1
                Else
                    .Add(New ShiftLevel(names(i), i + 1))
                End If
            Next
            ' Removes from the end so the kept shifts keep their list positions.
            Do While .Count > names.Count
                .Remove(.Item(.Count - 1), True)
            Loop
        End With
    End Sub

    ' UserAddedRow too: Mono adds the new row after a typed row without RowsAdded.
    Private Sub dgvShiftLevels_RowsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvShiftLevels.RowsAdded, dgvShiftLevels.UserDeletedRow, dgvShiftLevels.UserAddedRow
        ' Renumbers every row from its position, so the grid numbers always match what the leave
        ' handler assigns.
        WizardUtilities.NumberRows(dgvShiftLevels, "ShiftNumber")
    End Sub

    Private Sub lnkHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Collects every problem before returning, so the user sees all messages at once. Any text
    ''' from CheckNames also counts as a failure.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim sb As New System.Text.StringBuilder
        Dim names As List(Of String) = WizardUtilities.GridNames(dgvShiftLevels, "ShiftName")

        If names.Count < 1 Then sb.AppendLine("* At least one shift must be entered.")
        If names.Count > DataObjects.ShiftTier.ShiftLevelCount Then sb.AppendLine(String.Format("* A shift tier holds at most {0} shifts.", DataObjects.ShiftTier.ShiftLevelCount))
        sb.Append(WizardUtilities.CheckNames(names, "shift"))

        lblErrorMessage.Text = sb.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return sb.Length = 0
    End Function

End Class
