''' <summary>
''' Wizard page where the user lists a concept's prep sequences in the dgvPrepSequences grid, each
''' with a number and a name, limited to ten rows. Load builds a table of the numbers from 1 to the
''' highest in use, marks each one as taken or free, and keeps it in the wizard session under
''' "PrepSequenceNumbers". The add and delete handlers read and update that table to hand out and
''' free numbers. Grid rows and the concept's PrepSequences list share indexes, so grid edits,
''' additions and deletions are written straight into the concept. ValidateForm requires at least
''' one sequence and no repeated name, and NextPage points to ConceptEnterButtonColors.
''' </summary>
Public Class ConceptEnterPrepSequence
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage
    ''' <summary>
    ''' Gets the concept being edited from the frame's session under "ConceptRef", or Nothing while
    ''' the page has no frame.
    ''' </summary>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get

    End Property

#Region " Events "
    Private Sub ConceptEnterPrepSequence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim hshPrepSequenceNumbersAvailable As Hashtable = New Hashtable
        Dim iNextPrepSequenceNumber As Integer = 1
        ' An empty table is stored first, so the add handler finds a table even when the concept
        ' has no sequences.
        Me.Frame.WizardSession("PrepSequenceNumbers") = New Hashtable
        With Concept
            If .PrepSequences.Count > 0 Then
                ' Only numbers up to the highest number in the list are tracked.
                Dim lastPrepSequenceNumber As Integer = .PrepSequences.Max(Function(ps) ps.Number)
                ' Every number up to the highest starts as free, and the loop below marks the used
                ' ones as taken. For example, numbers {1, 3} give {1: True, 2: False, 3: True}, so
                ' 2 is the gap the add handler fills first.
                For iNextPrepSequenceNumber = 1 To lastPrepSequenceNumber
                    hshPrepSequenceNumbersAvailable.Add(iNextPrepSequenceNumber, False)
                Next
                For Each prepSeq As Cyvofen.MELVAVEL.DataObjects.PrepSequence In .PrepSequences
                    ' Numbers below 1 have no key in the table, so they are skipped rather than
                    ' added.
                    If hshPrepSequenceNumbersAvailable.ContainsKey(prepSeq.Number) Then
                        hshPrepSequenceNumbersAvailable(prepSeq.Number) = True
                    End If
                Next
                Me.Frame.WizardSession("PrepSequenceNumbers") = hshPrepSequenceNumbersAvailable
            End If
        End With

        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        Me.NextPage = GetType(ConceptEnterButtonColors)
    End Sub

    Private Sub ConceptEnterPrepSequence_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The grid is refilled from the concept each time the page is entered, so rows and list
        ' start out index-aligned.
        SetPropertiesFromResources()
        dgvPrepSequences.Rows.Clear()
        For Each prepSeq As Cyvofen.MELVAVEL.DataObjects.PrepSequence In Concept.PrepSequences
            dgvPrepSequences.Rows.Add(New Object() {prepSeq.Number, prepSeq.Name})
        Next

        ' While adding is on, the count includes the empty new row, so ten sequences give eleven
        ' rows and switch adding off.
        If dgvPrepSequences.Rows.Count > 10 Then
            dgvPrepSequences.AllowUserToAddRows = False
        End If
    End Sub

    Private Sub dgvPrepSequences_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepSequences.CellValueChanged
        Dim count As Integer = 0
        ' The empty new row is subtracted when it is shown, so count is the number of real rows,
        ' and adding stays on only below ten.
        count = dgvPrepSequences.Rows.Count - CInt(IIf(dgvPrepSequences.AllowUserToAddRows, 1, 0))
        dgvPrepSequences.AllowUserToAddRows = count < 10
        Try
            If Concept IsNot Nothing Then
                ' Row i's name cell is copied to sequence i, which relies on the grid and the list
                ' sharing indexes.
                If dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceName").Value IsNot Nothing Then
                    Concept.PrepSequences.Item(e.RowIndex).Name = dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceName").Value.ToString
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub dgvPrepSequences_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvPrepSequences.UserAddedRow
        Dim currentConcept As Cyvofen.MELVAVEL.DataObjects.Concept = TryCast(Me.Frame.WizardSession("ConceptRef"), Cyvofen.MELVAVEL.DataObjects.Concept)
        ' Mono also raises this when the current cell enters the new row (e.Row), before anything
        ' is typed; a row was added only when the row above e.Row has no sequence yet.
        If currentConcept IsNot Nothing AndAlso currentConcept.PrepSequences.Count < e.Row.Index Then
            Dim hshPrepSequenceNumbersAvailable As Hashtable = DirectCast(Me.Frame.WizardSession("PrepSequenceNumbers"), Hashtable)
            Dim intPrepSequenceNumberToUse As Integer = 1
            ' The new sequence is appended at e.Row.Index - 1, the row the user just filled, while
            ' e.Row itself is the fresh empty row.
            currentConcept.PrepSequences.Add(New Cyvofen.MELVAVEL.DataObjects.PrepSequence)
            If hshPrepSequenceNumbersAvailable.Count > 0 Then
                ' A False entry is a gap left by a missing or deleted number, and the lowest such
                ' gap is reused and marked as taken.
                If hshPrepSequenceNumbersAvailable.ContainsValue(False) Then
                    For intPrepSequenceNumberToUse = 1 To hshPrepSequenceNumbersAvailable.Count
                        If hshPrepSequenceNumbersAvailable(intPrepSequenceNumberToUse) = False Then
                            currentConcept.PrepSequences.Item(e.Row.Index - 1).Number = intPrepSequenceNumberToUse
                            dgvPrepSequences.Rows(e.Row.Index - 1).Cells("PrepSequenceNumber").Value = intPrepSequenceNumberToUse
                            hshPrepSequenceNumbersAvailable(intPrepSequenceNumberToUse) = True
                            Return
                        End If
                    Next
                Else
                    ' With no gaps, the filled row is at Rows.Count - 2 because the empty row is
                    ' last, so Rows.Count - 3 is the previous row. Its number plus one is tried,
                    ' so 3 gives 4.
                    intPrepSequenceNumberToUse = dgvPrepSequences.Rows(dgvPrepSequences.Rows.Count - 3).Cells("PrepSequenceNumber").Value + 1

                    ' If that number is already in the table, the code falls back to one past the
                    ' table size, so a table of {1, 2, 3} gives 4.
                    If hshPrepSequenceNumbersAvailable.ContainsKey(intPrepSequenceNumberToUse) Then
                        intPrepSequenceNumberToUse = hshPrepSequenceNumbersAvailable.Count + 1
                    End If
                    currentConcept.PrepSequences.Item(e.Row.Index - 1).Number = intPrepSequenceNumberToUse
                    hshPrepSequenceNumbersAvailable.Add(intPrepSequenceNumberToUse, True)
                    dgvPrepSequences.Rows(e.Row.Index - 1).Cells("PrepSequenceNumber").Value = intPrepSequenceNumberToUse
                End If
            Else
                ' An empty table means the concept had no sequences at load, so the first sequence
                ' gets number 1.
                currentConcept.PrepSequences.Item(e.Row.Index - 1).Number = intPrepSequenceNumberToUse
                hshPrepSequenceNumbersAvailable.Add(intPrepSequenceNumberToUse, True)
                dgvPrepSequences.Rows(e.Row.Index - 1).Cells("PrepSequenceNumber").Value = intPrepSequenceNumberToUse
            End If
        End If
    End Sub

    Private Sub dgvPrepSequences_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvPrepSequences.UserDeletingRow
        Dim hshPrepSequenceNumbersAvailable As Hashtable = TryCast(Me.Frame.WizardSession("PrepSequenceNumbers"), Hashtable)
        lblErrorMessage.Text = String.Empty
        Dim currentConcept As Cyvofen.MELVAVEL.DataObjects.Concept = Me.Concept
        ' The number is read before the sequence is removed, because RemoveAt shifts later
        ' sequences down into this index. Marking it False lets the next added row reuse it.
        If hshPrepSequenceNumbersAvailable IsNot Nothing Then
            hshPrepSequenceNumbersAvailable(currentConcept.PrepSequences.Item(e.Row.Index).Number) = False
        End If
        If e.Row.Index < currentConcept.PrepSequences.Count Then
            currentConcept.PrepSequences.RemoveAt(e.Row.Index)
        End If
    End Sub

    Private Sub dgvPrepSequences_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvPrepSequences.UserDeletedRow
        ' The ten-row limit is checked again after a deletion, so adding can resume.
        dgvPrepSequences.AllowUserToAddRows = dgvPrepSequences.Rows.Count < 10
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Shows the help whose title and text SetPropertiesFromResources set for this page.
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region

#Region " Methods "

    Private Sub SetPropertiesFromResources()
        Me.Title = "Set up prep sequences"
        lblErrorMessage.Visible = False

        ' In modify mode rows can't be deleted, so existing sequences keep their numbers, and
        ' adding is still limited by the ten-row cap.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.Concept.Name)
            dgvPrepSequences.AllowUserToDeleteRows = False
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.Concept.Name)
        End If
        ' Help text
        lblDescription.Text = Resources.Concept.Text.ConceptEnterPrepSequence_DescriptionText

        ' The help title and text are set on every page entry, so the frame's help dialog shows
        ' this page's text.
        Me.Frame.HelpDialog.Title = lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Resources.Concept.Text.ConceptEnterPrepSequence_HelpText
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim errorsExist As Boolean = False
        Dim sbError As System.Text.StringBuilder = New System.Text.StringBuilder
        ' Clear and hide error messages
        lblErrorMessage.Text = String.Empty

        ' Messages collect in sbError and end up in lblErrorMessage, which is visible only when it
        ' has text. The page is valid when no message was added.
        If Not Me.ValidatePrepSequences(sbError) Then errorsExist = True

        lblErrorMessage.Text = sbError.ToString()
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)
        Return Not errorsExist
    End Function

    Private Function ValidatePrepSequences(ByRef sbError As System.Text.StringBuilder) As Boolean
        Dim htPrepSequences As Hashtable = New Hashtable()
        Dim validation As Boolean = False

        ' An empty list fails at once with a single message.
        If Concept.PrepSequences.Count < 1 Then
            sbError.AppendLine("* At least one prep sequence category must be entered.")
            Return validation
        End If

        For Each prepSeq As Cyvofen.MELVAVEL.DataObjects.PrepSequence In Concept.PrepSequences

            ' Names are compared in lower case, so 'Rice' and 'rice' count as a duplicate.
            ' Checking stops at the first repeat, so only one duplicate is reported at a time.
            If htPrepSequences.ContainsKey(prepSeq.Name.ToLower()) Then
                sbError.AppendLine(String.Format("* The '{0}' prep sequence was entered more than once. Please rename one of the prep sequences.", prepSeq.Name))
                Return validation
            Else
                htPrepSequences.Add(prepSeq.Name.ToLower(), Concept.Name)
            End If
        Next

        validation = True
        Return validation
    End Function
#End Region

End Class
