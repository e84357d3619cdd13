' Lets the user edit the discount levels of the discount tier kept in the wizard session under
' "DiscountTierRef", using a grid with a number column and a name column. On load it builds a map
' from discount numbers to "in use" flags and stores it in the session as "DiscountNumbers". The
' grid event handlers keep three things in step: the tier's level list, that map and the grid
' rows. Added rows take a free number, deleted rows give their number back, and edited names are
' copied into the levels. ValidateForm needs at least one level and no names that match when case
' is ignored; the next page is DiscountTierEnterDiscounts.
Imports System.Windows.Forms
Imports Cyvofen.MELVAVEL.DataObjects

Public Class DiscountTierEnterDiscountLevels
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Declarations"
    ''' <summary>
    ''' Holds RemoveDataGridViewRow as a delegate so CellEndEdit can queue the row removal with
    ''' BeginInvoke, running it after the grid has finished its own edit event.
    ''' </summary>
    Private m_RemoveDataGridViewRow As dRemoveDataGridViewRow = AddressOf RemoveDataGridViewRow
    Private Delegate Sub dRemoveDataGridViewRow(ByVal index As Integer, ByVal dgv As DataGridView)
    ''' <summary>
    ''' Ends any pending edit before removing the row at index, then redraws the grid.
    ''' </summary>
    Private Sub RemoveDataGridViewRow(ByVal index As Integer, ByVal dgv As DataGridView)
        dgv.EndEdit()
        dgv.Rows.RemoveAt(index)
        dgv.Refresh()
    End Sub

#End Region

#Region "Events"
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub DiscountTierEnterDiscountLevels_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim discountNumbers As New Dictionary(Of Integer, Boolean)

        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

        Dim discountTier As DiscountTier = Frame.GetSession(Of DiscountTier)("DiscountTierRef")
        If discountTier.DiscountLevels.Count > 0 Then
            ' Relies on the levels being ordered by DiscountNumber, so the last level has the
            ' highest number. For example, levels numbered 1, 2 and 4 give keys 1 to 4, and key 3
            ' stays False as a free number.
            For index = 1 To discountTier.DiscountLevels(discountTier.DiscountLevels.Count - 1).DiscountNumber
                discountNumbers.Add(index, False)
            Next

            For Each dl In discountTier.DiscountLevels
                ' Numbers below 1 have no key and are skipped.
                If discountNumbers.ContainsKey(dl.DiscountNumber) Then
                    discountNumbers(dl.DiscountNumber) = True
                End If
            Next
        End If
        discountTier = Nothing

        ' Rebuilt on each load, so the map always starts from the levels now in the tier.
        Me.Frame.WizardSession("DiscountNumbers") = discountNumbers

        NextPage = GetType(DiscountTierEnterDiscounts)
    End Sub

    Private Sub DiscountTierEnterDiscountLevels_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()

        lblErrorMessage.Visible = False
        ' The grid is refilled from the tier each time the page is entered, so it matches the
        ' session after the user comes back from a later page.
        dgvDiscountType.Rows.Clear()

        For Each dl As DiscountLevel In Frame.GetSession(Of DiscountTier)("DiscountTierRef").DiscountLevels
            dgvDiscountType.Rows.Add(dl.DiscountNumber, dl.Name)
        Next

        ' While adding is allowed, Rows.Count includes the new-row line. With a limit of 5 and 5
        ' levels there are 6 rows, so adding is turned off once the level count reaches
        ' DiscountLevelCount.
        If dgvDiscountType.Rows.Count > DataObjects.DiscountTier.DiscountLevelCount Then
            dgvDiscountType.AllowUserToAddRows = False
        End If
    End Sub
#End Region

#Region "Event Handlers"

    Private Sub dgvDiscountType_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDiscountType.CellEndEdit
        If Frame IsNot Nothing Then
            If Frame.GetSession(Of DiscountTier)("DiscountTierRef") IsNot Nothing Then
                'Allow Empty, To be deleted by wizard logic
                If dgvDiscountType.Rows(e.RowIndex).Cells("DiscountLevelName").Value IsNot Nothing Then
                    ' Row index equals level index because rows are filled in level order and new
                    ' levels are appended.
                    Frame.GetSession(Of DiscountTier)("DiscountTierRef").DiscountLevels(e.RowIndex).Name = dgvDiscountType.Rows(e.RowIndex).Cells("DiscountLevelName").Value.ToString()
                Else
                    ' A blank name on a stored level (non-empty Id) puts the old name back and
                    ' shows an error. A blank name on an unsaved level is treated like a user
                    ' deleting the row.
                    If Not dgvDiscountType.CurrentRow.IsNewRow Then
                        If Frame.GetSession(Of DiscountTier)("DiscountTierRef").DiscountLevels(e.RowIndex).Id <> Guid.Empty Then
                            dgvDiscountType.Rows(e.RowIndex).Cells("DiscountLevelName").Value = Frame.GetSession(Of DiscountTier)("DiscountTierRef").DiscountLevels(e.RowIndex).Name
                            lblErrorMessage.Text = "* Existing Discount Levels can only be renamed; they cannot be removed or have a blank name."
                            lblErrorMessage.Visible = True
                            dgvDiscountType.CancelEdit()
                        Else
                            ' Runs the deleting and deleted handlers directly, so the number is
                            ' freed and the level removed as in a real delete. The grid row itself
                            ' is removed later through the queued delegate.
                            dgvDiscountType_UserDeletingRow(sender, New DataGridViewRowCancelEventArgs(dgvDiscountType.Rows(e.RowIndex)))
                            dgvDiscountType_UserDeletedRow(sender, New DataGridViewRowEventArgs(dgvDiscountType.Rows(e.RowIndex)))
                            dgvDiscountType.BeginInvoke(m_RemoveDataGridViewRow, New Object() {e.RowIndex, dgvDiscountType})
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub dgvDiscountType_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDiscountType.CellValueChanged
        If Frame IsNot Nothing Then
            Dim intRowIndex As Integer = 0
            ' Only level rows are counted; the new-row line is left out.
            intRowIndex = dgvDiscountType.Rows.Count - CInt(IIf(dgvDiscountType.AllowUserToAddRows, 1, 0))

            ' For example, with a limit of 5 and 4 level rows, adding stays on. With 5 level rows
            ' it is turned off.
            If intRowIndex < DataObjects.DiscountTier.DiscountLevelCount Then
                dgvDiscountType.AllowUserToAddRows = True
            Else
                dgvDiscountType.AllowUserToAddRows = False
            End If

            Try
                If Frame.GetSession(Of DiscountTier)("DiscountTierRef") IsNot Nothing Then
                    ' Fails when the cell value is Nothing or the row has no matching level, and
                    ' the Catch covers both cases.
                    Frame.GetSession(Of DiscountTier)("DiscountTierRef").DiscountLevels(e.RowIndex).Name = dgvDiscountType.Rows(e.RowIndex).Cells("DiscountLevelName").Value.ToString()
                End If
            Catch
                'Swallowing silently
            End Try

        End If
    End Sub

    ''' <summary>
    ''' The row the user just added is e.Row.Index - 1, the row above the new-row line, so the
    ''' level, the grid cell and the map all use that index.
    ''' </summary>
    Private Sub dgvDiscountType_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvDiscountType.UserAddedRow
        Dim discountNumber As Int32 = 1

        Dim discountTier As DiscountTier = Frame.GetSession(Of DiscountTier)("DiscountTierRef")
        ' Mono also raises this when the current cell enters the new row (e.Row), before anything
        ' is typed; a row was added only when the row above e.Row has no level yet.
        If discountTier.DiscountLevels.Count >= e.Row.Index Then Return
        ' With 2 levels and e.Row.Index 3, 2 < 3, so this appends the level for grid row 2.
        discountTier.DiscountLevels.Add(New DiscountLevel)

        If Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers").Count > 0 Then
            If Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers").ContainsValue(False) Then
                'Counter that contains discount levels from the database
                For discountNumber = 1 To Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers").Count
                    ' Walks keys 1 to Count and takes the first False one. For example, {1: True,
                    ' 2: False, 3: True} gives 2, which is then marked True.
                    If Not Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers")(discountNumber) Then
                        discountTier.DiscountLevels(e.Row.Index - 1).DiscountNumber = discountNumber
                        dgvDiscountType.Rows(e.Row.Index - 1).Cells("DiscountNumber").Value = discountNumber
                        Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers")(discountNumber) = True
                        Return
                    End If
                Next
            Else
                ' No free number is left, so this takes the number in the row before the added one
                ' (Rows.Count - 3 skips the added row and the new-row line) and adds 1. If that
                ' number is already a key, it falls back to Count + 1. With keys 1 to 3 all in use
                ' and 3 in that row, the result is 4.
                discountNumber = dgvDiscountType.Rows(dgvDiscountType.Rows.Count - 3).Cells("DiscountNumber").Value + 1
                If Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers").ContainsKey(discountNumber) Then
                    discountNumber = Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers").Count + 1
                End If
                discountTier.DiscountLevels(e.Row.Index - 1).DiscountNumber = discountNumber
                dgvDiscountType.Rows(e.Row.Index - 1).Cells("DiscountNumber").Value = discountNumber
                Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers").Add(discountNumber, True)
            End If
        Else
            ' An empty map means this is the first level, so it gets number 1.
            discountTier.DiscountLevels(e.Row.Index - 1).DiscountNumber = discountNumber
            dgvDiscountType.Rows(e.Row.Index - 1).Cells("DiscountNumber").Value = discountNumber
            Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers").Add(discountNumber, True)
        End If
        discountTier = Nothing
    End Sub

    ''' <summary>
    ''' Marks the deleted level's number False so UserAddedRow can reuse it, then drops the level at
    ''' the same index.
    ''' </summary>
    Private Sub dgvDiscountType_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvDiscountType.UserDeletingRow
        Dim discountTier As DiscountTier = Frame.GetSession(Of DiscountTier)("DiscountTierRef")
        If Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers") IsNot Nothing Then
            Frame.GetSession(Of Dictionary(Of Integer, Boolean))("DiscountNumbers")(discountTier.DiscountLevels(e.Row.Index).DiscountNumber) = False
        End If
        If e.Row.Index < discountTier.DiscountLevels.Count Then
            discountTier.DiscountLevels.RemoveAt(e.Row.Index)
        End If
        discountTier = Nothing
    End Sub

    Private Sub dgvDiscountType_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvDiscountType.UserDeletedRow
        ' Turns adding back on once the grid holds fewer rows than DiscountLevelCount.
        If dgvDiscountType.Rows.Count < DataObjects.DiscountTier.DiscountLevelCount Then
            dgvDiscountType.AllowUserToAddRows = True
        Else
            dgvDiscountType.AllowUserToAddRows = False
        End If
    End Sub

    Private Sub linkHowAreTaxesUsed_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkHowAreTaxesUsed.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Methods"
    Private Sub SetPropertiesFromResources()
        Title = "Set up discounts"

        Dim discountTier As DiscountTier = Frame.GetSession(Of DiscountTier)("DiscountTierRef")
        ' In modify mode, when the concept already has discount tiers, the header reads "Managing"
        ' and row deletion is turned off. In every other case it reads "Adding".
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Frame.GetSession(Of Concept)("ConceptRef").DiscountTiers.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", discountTier.Name)
                dgvDiscountType.AllowUserToDeleteRows = False
            Else
                HeaderTitle = String.Format("Adding '{0}'", discountTier.Name)
            End If
        Else
            HeaderTitle = String.Format("Adding '{0}'", discountTier.Name)
        End If
        discountTier = Nothing

        lblDescription.Text = Resources.Discounts.Text.DiscountEnterDiscountLevels_DescriptionText
        linkHowAreTaxesUsed.Text = Resources.Discounts.Text.DiscountEnterDiscountLevels_HelpLinkText
        ' The help dialog shares the page's link text as its title, and the link handler shows
        ' that dialog.
        Frame.HelpDialog.Title = linkHowAreTaxesUsed.Text
        Frame.HelpDialog.HelpText = Resources.Discounts.Text.DiscountEnterDiscountLevels_HelpText

        Return
    End Sub

    ''' <summary>
    ''' Collects every message before showing them together. The label is hidden when no message was
    ''' added, and the result decides whether the wizard may move on.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim bValid As Boolean = True
        Dim sbResults As New System.Text.StringBuilder
        lblErrorMessage.Text = String.Empty

        If Frame.GetSession(Of DiscountTier)("DiscountTierRef").DiscountLevels.Count < 1 Then
            sbResults.AppendLine("* At least one discount type must be entered.")
            bValid = False
        End If

        If DuplicateDiscountTierLevelExists(sbResults) Then bValid = False

        lblErrorMessage.Text = sbResults.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return bValid
    End Function

    ''' <summary>
    ''' Compares lower-cased names, so "Staff" and "staff" count as duplicates. It stops at the
    ''' first repeat, so at most one duplicate message is added, naming the later entry.
    ''' </summary>
    Private Function DuplicateDiscountTierLevelExists(ByRef sbError As System.Text.StringBuilder) As Boolean

        Dim uniquenessChecker As New Hashtable
        Dim result As Boolean = False

        For Each entry In Frame.GetSession(Of DiscountTier)("DiscountTierRef").DiscountLevels
            If uniquenessChecker.ContainsKey(entry.Name.ToLower()) Then
                sbError.AppendLine(String.Format("* The '{0}' discount level name already exists. Please rename one of the duplicates.", entry.Name))
                result = True
                Return result
            Else
                uniquenessChecker.Add(entry.Name.ToLower(), entry.Name)
            End If
        Next

        Return result
    End Function

#End Region


End Class
