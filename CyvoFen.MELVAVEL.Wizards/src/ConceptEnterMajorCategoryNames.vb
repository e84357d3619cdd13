' Wizard page where the user names a concept's major categories in a fixed grid with one row per
' category number, from 1 to MajorCategory.MajorCategoryCount. Entering the page fills the grid
' from the concept held in the wizard session. After each cell edit, the concept's MajorCategories
' list is rebuilt from the whole grid in ascending number order. ValidateForm then requires at
' least one category and no name repeated, ignoring case. A saved category cannot be removed by
' clearing its cell: the old name is put back and an error is shown.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class ConceptEnterMajorCategoryNames

#Region " Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            ' The concept lives in the wizard session under "ConceptRef" and is changed in place,
            ' so every edit on this page is seen by later pages.
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Maps each number from 1 up to the last category's number to whether a category uses it;
    ''' LoadData rebuilds it on every page entry.
    ''' </summary>
    Private Property MajorNumbers() As Hashtable
        Get
            Return Me.Frame.GetSession(Of Hashtable)("MajorCategoryNumbers")
        End Get
        Set(ByVal value As Hashtable)
            Me.Frame.WizardSession("MajorCategoryNumbers") = value
        End Set
    End Property

#End Region

#Region " Events "

    Private Sub ConceptEnterMajorCategoryNames_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

        ' set the next page
        SetNextPage()

    End Sub

    Private Sub ConceptEnterMajorCategoryNames_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResource()
        Me.lblErrorMessage.Visible = False
        LoadData()

        ' set the next page
        SetNextPage()

    End Sub

    Private Sub ConceptEnterMajorCategoryNames_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    ''' <summary>
    ''' The whole grid is reconciled, not just the edited cell: row index is number minus one and
    ''' column 1 holds the name. For example, typing "Drinks" in row 3 when no category 3 exists
    ''' creates category 3 with both extra arguments 0.
    ''' </summary>
    Private Sub dgvMajorCategories_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMajorCategories.CellEndEdit

        ' localize variables
        Dim strErrorMessage As String = String.Empty
        Dim major As MajorCategory
        ' Keyed by category number so the final rebuild adds categories back in ascending number
        ' order.
        Dim htUpdatedMajorCategories As New SortedDictionary(Of Integer, MajorCategory)

        For Each major In Me.Concept.MajorCategories
            htUpdatedMajorCategories.Add(major.Number, major)
        Next

        For intIndex As Integer = 1 To MajorCategory.MajorCategoryCount

            ' A cell counts as filled when its value is not Nothing and its text is non-empty;
            ' whitespace alone still counts as a name.
            If Not Me.dgvMajorCategories.Rows(intIndex - 1).Cells(1).Value Is Nothing AndAlso Not Me.dgvMajorCategories.Rows(intIndex - 1).Cells(1).Value.ToString.Length <= 0 Then

                If htUpdatedMajorCategories.ContainsKey(intIndex) Then

                    CType(htUpdatedMajorCategories(intIndex), NamedObject).Name = CType(dgvMajorCategories.Rows(intIndex - 1).Cells(1).Value, String)

                Else

                    htUpdatedMajorCategories.Add(intIndex, Me.Concept.CreateMajorCategory(CStr(dgvMajorCategories.Rows(intIndex - 1).Cells(1).Value), intIndex, 0, 0))
                    Me.Concept.MajorCategories.Add(htUpdatedMajorCategories(intIndex))

                End If

            Else

                ' Clearing a cell drops its category only when the concept or the category has no
                ' ID yet; otherwise the existing-category check below runs.
                If htUpdatedMajorCategories.ContainsKey(intIndex) Then

                    ' IF THE CONCEPT SELECTED ISN'T YET BEEN SAVED, OR THE MAJOR CATEGORY ISN'T SAVED, PROCEED, OTHERWISE THROW AN ERROR
                    If CType(Concept, UniqueObject).ID = Guid.Empty OrElse CType(htUpdatedMajorCategories(intIndex), UniqueObject).ID = Guid.Empty Then

                        ' Removing the entry here means the rebuild below leaves the category out
                        ' of the concept.
                        htUpdatedMajorCategories.Remove(intIndex)
                        Continue For

                    End If

                End If

                ' ATTEMPTED TO REMOVE AN EXSTING MAJOR CATEGORY (USERS CANNOT REMOVE EXISTING CATEGORIES)
                If htUpdatedMajorCategories.ContainsKey(intIndex) Then

                    ' The saved name is written back to the cell, so the grid and the concept stay
                    ' in step.
                    dgvMajorCategories.Rows(intIndex - 1).Cells(1).Value = CType(htUpdatedMajorCategories(intIndex), NamedObject).Name
                    strErrorMessage = "* You cannot remove a major category that already exists."

                End If

            End If

        Next

        ' The list is emptied and refilled from the dictionary, so dropped categories disappear
        ' and the order follows the numbers.
        Me.Concept.MajorCategories.Clear(False)

        For intIndex As Integer = 1 To MajorCategory.MajorCategoryCount

            If htUpdatedMajorCategories.ContainsKey(intIndex) Then
                Me.Concept.MajorCategories.Add(htUpdatedMajorCategories(intIndex))
            End If

        Next

        ' INFORM THE USER OF ERRORS
        Me.lblErrorMessage.Text = strErrorMessage
        Me.lblErrorMessage.Visible = strErrorMessage.Length > 0

    End Sub

#End Region

#Region " Methods "

    Private Sub SetNextPage()

        Me.NextPage = GetType(ConceptEnterMinorCategories)

    End Sub

    Private Sub LoadData()

        ' localize variables
        Dim intMajorIndex As Integer
        Dim major As MajorCategory

        ' initialize
        Me.MajorNumbers = New Hashtable
        ' The grid always gets MajorCategoryCount rows, even when there are no categories, so
        ' CellEndEdit can index every row.
        Me.dgvMajorCategories.Rows.Clear()

        For intIndex As Integer = 1 To MajorCategory.MajorCategoryCount

            dgvMajorCategories.Rows.Add(intIndex, String.Empty)

        Next

        ' LOAD EXISTING MAJOR CATEGORIES
        If Me.Concept.MajorCategories.Count > 0 Then

            ' The upper bound is the number of the last category in the list. With categories 1
            ' and 4, the map becomes 1 to 4, all False, and then 1 and 4 are set True.
            For intMajorIndex = 1 To Me.Concept.MajorCategories(Me.Concept.MajorCategories.Count - 1).Number

                Me.MajorNumbers.Add(intMajorIndex, False)

            Next

            For Each major In Me.Concept.MajorCategories
                ' A category whose number is above the last one's number is skipped, which also
                ' keeps the row index in range.
                If Me.MajorNumbers.ContainsKey(major.Number) Then
                    Me.MajorNumbers.Item(major.Number) = True
                    Me.dgvMajorCategories.Rows.Item(major.Number - 1).Cells(1).Value = major.Name
                End If
            Next

        End If

    End Sub

    Private Sub SetPropertiesFromResource()

        Me.Title = "Set up major categories"

        Me.lnkHelp.Text = Global.CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterMajor_HelpLinkText
        Me.Frame.HelpDialog.Title = Me.lnkHelp.Text

        Me.Frame.HelpDialog.HelpText = Global.CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterMajor_HelpText

        ' The header wording follows the wizard mode stored in the session.
        If Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Concept.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Concept.Name)
        End If

    End Sub

    ''' <summary>
    ''' The error label is reset and then filled only from ValidateMajorCategories, and it is shown
    ''' only when validation fails.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        ' localize variables
        Dim blnValidate As Boolean = True
        Dim blnValidateErrorMessage As String = String.Empty

        ' initialize
        Me.lblErrorMessage.Text = String.Empty

        ' run the required data validation
        If Me.ValidateMajorCategories(blnValidateErrorMessage) = False Then

            blnValidate = False
            Me.lblErrorMessage.Text &= blnValidateErrorMessage

        End If

        ' inform the user of errors
        Me.lblErrorMessage.Visible = Not blnValidate

        Return blnValidate

    End Function

    ''' <summary>
    ''' Stops at the first problem, appends its message to the ByRef string and returns False.
    ''' </summary>
    Private Function ValidateMajorCategories(ByRef strErrorMessage As String) As Boolean

        ' localize variables
        Dim major As MajorCategory
        Dim htNames As New Hashtable
        Dim valid As Boolean = False

        If Me.Concept.MajorCategories.Count < 1 Then

            strErrorMessage &= "* At least one major category must be entered."
            Return valid

        End If

        For Each major In Me.Concept.MajorCategories

            ' Lower-cased names are the keys, so "Food" and "food" count as the same name; the
            ' stored value is never read.
            If htNames.ContainsKey(major.Name.ToLower) Then

                strErrorMessage &= String.Format("* The '{0}' category was entered more than once. Please rename one of the categories.", major.Name)
                Return valid

            Else

                htNames.Add(major.Name.ToLower, Me.Concept.Name)

            End If

        Next

        valid = True
        Return valid

    End Function

#End Region

End Class
