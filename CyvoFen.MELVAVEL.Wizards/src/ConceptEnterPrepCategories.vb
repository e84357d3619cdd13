' Lets the user edit a concept's prep categories in a grid during a wizard, keeping the concept's
' category list, the grid rows and a session table of used category numbers in step. Load builds
' that number table and picks the next page. Entering the page trims the list to the limit and
' fills the grid. The add and delete handlers then number new rows from the table and free numbers
' on removal. ValidateForm requires at least one category and names that are unique regardless of
' case.
Imports CyvoFen.MELVAVEL.DataObjects
Imports System.Windows.Forms
Imports TorreTo.Shell.Wizard

Public Class ConceptEnterPrepCategories

#Region "Properties"

    ''' <summary>
    ''' Read from the wizard session key "ConceptRef"; the page's other members use the result
    ''' without a null check, so they need a frame that holds a concept.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' With site prep categories the cap is effectively removed; otherwise it is 64. The Frame
    ''' check comes first so that Concept is only read when a frame exists.
    ''' </summary>
    Private ReadOnly Property MaxPrepCategoryCount() As Integer
        Get
            If Me.Frame IsNot Nothing AndAlso Concept.UseSitePrepCategories Then
                Return Integer.MaxValue
            Else
                Return 64
            End If
        End Get
    End Property

#End Region

#Region "Events"

    Private Sub ConceptEnterPrepCategories_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maps each category number to True when a category holds it and False when it is free; it
        ' is shared through the session so the add and delete handlers work on the same table.
        Dim hshCategoryNumbers As Hashtable = New Hashtable
        Dim intCategoryAvailable As Integer = 1
        Dim intLastCategoryNumber As Integer


        ' Reset to an empty table first, so a concept with no categories leaves Count at 0 and the
        ' first added row gets number 1.
        Me.Frame.WizardSession("PrepCategoryNumbers") = New Hashtable

        If Me.Concept.PrepCategories.Count > 0 Then
            ' Uses the highest category number in use; numbers 1 through it start as free and are
            ' then marked True when a category holds them.
            intLastCategoryNumber = Me.Concept.PrepCategories.Max(Function(pc) pc.Number)

            ' Example: with numbers 1, 2 and 5 in use, keys 1 to 5 are created, 1, 2 and 5 become
            ' True, and 3 and 4 stay free for reuse.
            For intCategoryAvailable = 1 To intLastCategoryNumber
                hshCategoryNumbers.Add(intCategoryAvailable, False)
            Next

            For Each pc As PrepCategory In Me.Concept.PrepCategories
                ' A number outside 1 to the maximum, such as 0, is not a key and is left out of
                ' the table.
                If hshCategoryNumbers.ContainsKey(pc.Number) Then hshCategoryNumbers(pc.Number) = True
            Next

            Me.Frame.WizardSession("PrepCategoryNumbers") = hshCategoryNumbers
        End If

        With Me
            .Dock = DockStyle.Fill

            .MustValidateForm = True

            ' In modify mode, the next page depends on whether the concept already has prep
            ' sequences.
            If .Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
                If Me.Concept.PrepSequences.Count = 0 Then
                    .NextPage = GetType(ConceptSelectPrepSequence)
                Else
                    .NextPage = GetType(ConceptEnterPrepSequence)
                End If
            Else
                ' When adding a concept always skip the prep sequence page
                .NextPage = GetType(ConceptSelectPrepSequence)

            End If


        End With
    End Sub

    Private Sub ConceptEnterPrepCategories_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()

        Me.lblErrorMessage.Visible = False

        ' If more categories exist than max allowed, remove extra ones from the session variable.
        If Me.Concept.PrepCategories.Count > Me.MaxPrepCategoryCount Then
            ' Removing from the end keeps the lower indexes valid; e.g. 70 categories with a cap
            ' of 64 removes indexes 69 down to 64, leaving 64.
            For intIndex As Integer = Me.Concept.PrepCategories.Count - 1 To Me.MaxPrepCategoryCount Step -1
                Me.Concept.PrepCategories.RemoveAt(intIndex)
            Next
        End If

        ' Bind the items to the grid
        Me.dgvPrepCategories.Rows.Clear()

        ' Rows are added in list order, so grid row i stands for PrepCategories(i); the edit and
        ' delete handlers rely on this mapping.
        For Each objPrepCategory As PrepCategory In Me.Concept.PrepCategories
            Me.dgvPrepCategories.Rows.Add(New Object() {objPrepCategory.Number, objPrepCategory.Name})
        Next

        ' Hides the placeholder new row once the cap is reached, so no more categories can be
        ' added.
        If Me.Concept.PrepCategories.Count >= Me.MaxPrepCategoryCount Then
            Me.dgvPrepCategories.AllowUserToAddRows = False
        Else
            Me.dgvPrepCategories.AllowUserToAddRows = True
        End If
    End Sub

    Private Sub dgvPrepCategories_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepCategories.CellValueChanged
        ' Disable the Add Category row unless we have exactly one remaining available category to add.
        Dim idx As Integer = 0

        ' The row count, placeholder excluded, is compared with the limit.
        idx = Me.dgvPrepCategories.Rows.Count - CInt(IIf(Me.dgvPrepCategories.AllowUserToAddRows, 1, 0))

        ' Example: cap 64 and 65 rows including the placeholder gives 64 real rows; 64 < 64 is
        ' False, so adding is turned off.
        Me.dgvPrepCategories.AllowUserToAddRows = idx < Me.MaxPrepCategoryCount

        Try
            If Me.Concept IsNot Nothing Then
                ' Only the name is copied back, at the same index as the grid row; if that index
                ' has no list item the exception is swallowed and nothing is stored.
                If Me.dgvPrepCategories.Rows(e.RowIndex).Cells("PrepCategoryName").Value IsNot Nothing Then Me.Concept.PrepCategories.Item(e.RowIndex).Name = Me.dgvPrepCategories.Rows(e.RowIndex).Cells("PrepCategoryName").Value.ToString()
            End If
        Catch
            ' Don't store any value.
        End Try
    End Sub

    Private Sub dgvPrepCategories_UserAddedRow(ByVal sender As System.Object, _
                                               ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvPrepCategories.UserAddedRow
        Dim objConcept As Concept = TryCast(Me.Frame.WizardSession("ConceptRef"), Concept)

        ' Mono also raises this when the current cell enters the new row (e.Row), before anything
        ' is typed; a row was added only when the row above e.Row has no category yet.
        If objConcept IsNot Nothing AndAlso objConcept.PrepCategories.Count < e.Row.Index Then
            ' This is the session's own table, so numbers marked here stay marked for later adds
            ' and deletes.
            Dim hshCategoryNumbers As Hashtable = CType(Me.Frame.WizardSession("PrepCategoryNumbers"), Hashtable)
            Dim intAvailableNumber As Integer = 1

            ' The new category is appended; index e.Row.Index - 1 then points to it and to the
            ' committed row just above the new placeholder row.
            objConcept.PrepCategories.Add(New PrepCategory)

            ' Find the next available number based on the type of user.
            If hshCategoryNumbers.Count > 0 Then
                ' The lowest free number is reused first; marking it True stops the next add from
                ' taking it again.
                If hshCategoryNumbers.ContainsValue(False) Then
                    For intAvailableNumber = 1 To hshCategoryNumbers.Count
                        If hshCategoryNumbers(intAvailableNumber) = False Then
                            objConcept.PrepCategories.Item(e.Row.Index - 1).Number = intAvailableNumber
                            Me.dgvPrepCategories.Rows(e.Row.Index - 1).Cells("PrepCategoryNumber").Value = intAvailableNumber
                            hshCategoryNumbers(intAvailableNumber) = True

                            Exit Sub
                        End If
                    Next
                Else
                    ' Rows.Count counts the placeholder and the just-added row, so Count - 3 is
                    ' the row before them; e.g. rows numbered 1 to 3 plus those two give Count 5,
                    ' row 2 holds 3, and the new number is 4.
                    intAvailableNumber = Me.dgvPrepCategories.Rows(Me.dgvPrepCategories.Rows.Count - 3).Cells("PrepCategoryNumber").Value + 1

                    ' If that number is already in the table, Count + 1 is used instead; e.g. keys
                    ' 1 to 4, all taken, and a previous row showing 2 gives 3, which is taken, so
                    ' 5 is used.
                    If hshCategoryNumbers.ContainsKey(intAvailableNumber) Then intAvailableNumber = hshCategoryNumbers.Count + 1 ' Needed because of how the grid stores the Number values when removing items in a certain way.

                    objConcept.PrepCategories.Item(e.Row.Index - 1).Number = intAvailableNumber
                    hshCategoryNumbers.Add(intAvailableNumber, True)
                    Me.dgvPrepCategories.Rows(e.Row.Index - 1).Cells("PrepCategoryNumber").Value = intAvailableNumber
                End If
            Else
                ' An empty table means no number is in use yet, so the new category starts at 1.
                objConcept.PrepCategories.Item(e.Row.Index - 1).Number = intAvailableNumber
                hshCategoryNumbers.Add(intAvailableNumber, True)
                Me.dgvPrepCategories.Rows(e.Row.Index - 1).Cells("PrepCategoryNumber").Value = intAvailableNumber
            End If
        End If
    End Sub

    Private Sub dgvPrepCategories_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvPrepCategories.UserDeletingRow
        Dim hshCategoryNumbers As Hashtable = TryCast(Me.Frame.WizardSession("PrepCategoryNumbers"), Hashtable)

        Me.lblErrorMessage.Text = String.Empty

        With Me.Concept
            ' The number is marked free before removal, so the next added row can take it through
            ' the search for False values.
            If Not hshCategoryNumbers Is Nothing Then hshCategoryNumbers(.PrepCategories.Item(e.Row.Index).Number) = False

            ' The placeholder row has no matching category, so only indexes inside the list are
            ' removed.
            If e.Row.Index < .PrepCategories.Count Then
                .PrepCategories.RemoveAt(e.Row.Index)
            End If
        End With
    End Sub

    Private Sub dgvPrepCategories_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvPrepCategories.UserDeletedRow
        ' Runs after the row is gone, so the count no longer includes it; e.g. deleting one of 64
        ' rows with adding disabled leaves 63, which turns adding back on.
        Me.dgvPrepCategories.AllowUserToAddRows = Me.dgvPrepCategories.Rows.Count < Me.MaxPrepCategoryCount
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Methods"

    Private Sub SetPropertiesFromResources()

        ' The title and description depend on whether the concept uses site prep categories.
        If Me.Concept.UseSitePrepCategories Then
            Me.Title = "Set up concept prep categories"
            Me.lblDescription.Text = "POSitouch allows you to group items that have similar prep needs into a prep category. The prep category then determines the prep station an item will be sent."
        Else
            Me.Title = "Set up prep categories"
            Me.lblDescription.Text = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterPrepCategories_DescriptionText
        End If

        Me.lnkHelp.Text = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterPrepCategories_HelpLinkText

        Me.Frame.HelpDialog.Title = lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterPrepCategories_HelpText

        ' In modify mode, rows cannot be deleted, so the delete handlers only run while adding a
        ' concept.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Concept.Name)
            Me.dgvPrepCategories.AllowUserToDeleteRows = False
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Concept.Name)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the error label on each call and shows it only when some message was collected.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim blnFormIsValid As Boolean = True
        Dim sbErrors As System.Text.StringBuilder = New System.Text.StringBuilder

        Me.lblErrorMessage.Text = String.Empty

        If Not Me.ValidatePrepCategories(sbErrors) Then blnFormIsValid = False

        Me.lblErrorMessage.Text = sbErrors.ToString
        Me.lblErrorMessage.Visible = Me.lblErrorMessage.Text.Length > 0

        Return blnFormIsValid
    End Function

    ''' <summary>
    ''' Returns at the first problem, so at most one message is appended per call.
    ''' </summary>
    Private Function ValidatePrepCategories(ByRef sbError As System.Text.StringBuilder) As Boolean
        Dim hshDuplicateCheck As Hashtable = New Hashtable
        Dim blnIsValid As Boolean = False

        If Me.Concept.PrepCategories.Count < 1 Then
            sbError.AppendLine("* At least one prep category must be entered.")

            Return blnIsValid
        End If

        For Each objPrepCategory As PrepCategory In Me.Concept.PrepCategories
            ' Names are compared in lower case, so "Grill" and "grill" count as the same category.
            If hshDuplicateCheck.ContainsKey(objPrepCategory.Name.ToLower) Then
                sbError.AppendLine(String.Format("* The '{0}' prep category was entered more than once. Please rename one of the categories.", objPrepCategory.Name))

                Return blnIsValid
            Else
                hshDuplicateCheck.Add(objPrepCategory.Name.ToLower, Me.Concept.Name)
            End If
        Next

        blnIsValid = True

        Return blnIsValid
    End Function

#End Region

End Class
