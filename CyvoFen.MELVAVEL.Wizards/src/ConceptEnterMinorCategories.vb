Option Strict Off

Imports System.Linq
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ConceptEnterMinorCategories

#Region "Constructors"

#End Region

#Region "Public Properties & Methods"

#End Region

#Region "Private Properties"

    ' Gets the current concept
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ' Gets or sets the number of major categories
    Private Property MajorMinorNumbers() As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("MajorMinorCategory")
        End Get
        Set(ByVal value As Hashtable)
            Frame.WizardSession("MajorMinorCategory") = value
        End Set
    End Property

    ' Gets the value indicating whether the wizard is used to create a new concept
    ' or update an existing concept
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Private Event Handlers"

    ' Handles the Load event of the ConceptEnterMinorCategories control.
    ' Sets control properties
    Private Sub ConceptEnterMinorCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True

        SetNextPage()

    End Sub

    ' Handles the MyBase.WizardPageEnter event of ConceptEnterMinorCategories
    ' Initializes the control
    Private Sub ConceptEnterMinorCategories_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResource()

        lblErrorMessage.Visible = False
        LoadData()

        ' The next page is worked out again on every entry because it depends on session values.
        SetNextPage()

    End Sub

    ' Handles the OnWizardPageLeave event of the Concept Enter Minor Categories control.
    ' Updates the concept minor categories collection based on what the user has entered 
    ' in the form
    Private Sub ConceptEnterMinorCategories_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        Dim majorCategories As Cyvofen.MELVAVEL.DataObjects.MajorCategory
        Dim majorMinorCategory As MinorCategory
        ' Leaving the page drops the Nothing slots and reorders each list by Number. Entering the
        ' page pads the lists back into ten slots.
        Dim sortedMinorCategories As New SortedDictionary(Of Integer, MinorCategory)

        ' Combine into a sorted list
        For Each majorCategories In cmbMajorCategory.Items
            sortedMinorCategories.Clear()

            For Each majorMinorCategory In majorCategories.MinorCategories
                ' SortedDictionary.Add throws if two minor categories in one major category share
                ' a Number.
                If Not majorMinorCategory Is Nothing Then sortedMinorCategories.Add(majorMinorCategory.Number, majorMinorCategory)
            Next

            majorCategories.MinorCategories.Clear(False)
            majorCategories.MinorCategories.AddRange(sortedMinorCategories.Values)
        Next

    End Sub

    ' Handles the SelectedIndexChanged event of the cmbMajorCategory control.
    Private Sub cmbMajorCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMajorCategory.SelectedIndexChanged
        Dim minorCategoriesCollection As NamedTimestampedObjectList(Of MinorCategory)
        Dim minorCategories() As MinorCategory
        Dim minorCategory As MinorCategory

        If cmbMajorCategory.SelectedIndex >= 0 Then
            If Not cmbMajorCategory.SelectedItem Is Nothing Then
                With dgvMinorCategories
                    ' Clear the existing rows
                    .Rows.Clear()

                    ' Add blank rows for Minor Categories so the user has 10 available 
                    ' for input
                    For i As Integer = 1 To DataObjects.MinorCategory.MinorCategoryCount
                        ' The row index is always Number - 1, so row 0 shows #1 and row 9 shows
                        ' #10.
                        .Rows.Add(i, "")
                    Next

                    ' Get the Minor Categories for the current major category
                    minorCategoriesCollection = New NamedTimestampedObjectList(Of MinorCategory)
                    ' Grid rows are located through MinorCategories(e.RowIndex), so a list with
                    ' fewer than ten entries is padded into ten slots. Each category goes into
                    ' slot Number - 1 and empty slots stay Nothing. Each Number must be 1 to 10,
                    ' and a repeated Number overwrites the earlier one. A list that already holds
                    ' ten or more entries is used as it is.
                    If DirectCast(cmbMajorCategory.SelectedItem, Cyvofen.MELVAVEL.DataObjects.MajorCategory).MinorCategories.Count < DataObjects.MinorCategory.MinorCategoryCount Then
                        minorCategories = New MinorCategory(9) {}
                        minorCategoriesCollection.AddRange(minorCategories)
                        For Each minorCategory In CType(cmbMajorCategory.SelectedItem, Cyvofen.MELVAVEL.DataObjects.MajorCategory).MinorCategories
                            minorCategoriesCollection(minorCategory.Number - 1) = minorCategory
                        Next
                        CType(cmbMajorCategory.SelectedItem, Cyvofen.MELVAVEL.DataObjects.MajorCategory).MinorCategories.Clear(True)
                        CType(cmbMajorCategory.SelectedItem, Cyvofen.MELVAVEL.DataObjects.MajorCategory).MinorCategories.AddRange(minorCategoriesCollection)
                    Else
                        minorCategoriesCollection = CType(cmbMajorCategory.SelectedItem, Cyvofen.MELVAVEL.DataObjects.MajorCategory).MinorCategories
                    End If

                    ' Update the grid with the minor categories
                    For Each minorCategory In minorCategoriesCollection
                        If Not minorCategory Is Nothing Then
                            ' This throws unless Number is between 1 and 10.
                            .Rows(minorCategory.Number - 1).Cells(1).Value = minorCategory.Name
                            .Rows(minorCategory.Number - 1).Cells(1).Tag = minorCategory
                        End If
                    Next

                    ' The grid always keeps exactly the ten numbered rows, so rows cannot be added
                    ' or deleted.
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                End With

            End If

        Else
            dgvMinorCategories.Rows.Clear()
        End If

    End Sub

    ' Handles the CellEndEdit event of the dgvMinorCategories control.
    Private Sub dgvMinorCategories_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMinorCategories.CellEndEdit
        Dim row As DataGridViewRow
        Dim errorMessage As String
        Dim majorCategory As MajorCategory

        ' If the user updates a minor category name
        If e.ColumnIndex = 1 Then
            errorMessage = String.Empty
            row = dgvMinorCategories.Rows(e.RowIndex)
            majorCategory = CType(cmbMajorCategory.SelectedItem, MajorCategory)

            ' The user is updating an existing minor category
            If Not row.Cells(1).Tag Is Nothing AndAlso Not majorCategory.MinorCategories(e.RowIndex) Is Nothing AndAlso Not row.Cells(1).Value Is Nothing AndAlso row.Cells(1).Value.ToString.Length > 0 Then
                majorCategory.MinorCategories(e.RowIndex).Name = row.Cells(1).Value

                ' The user is adding a new minor category
            ElseIf Not row.Cells(1).Value Is Nothing AndAlso row.Cells(1).Value.ToString.Length > 0 Then
                ' The Number is taken from the row, so a new category lands in the slot its row
                ' maps to.
                row.Cells(1).Tag = majorCategory.CreateMinorCategory(row.Cells(1).Value, e.RowIndex + 1, 0, 0)
                majorCategory.MinorCategories(e.RowIndex) = row.Cells(1).Tag

                ' The user is deleting a minor category that was never saved
            ElseIf (Concept.ID = Guid.Empty Or majorCategory.ID = Guid.Empty) AndAlso Not row.Cells(1).Tag Is Nothing Then
                majorCategory.MinorCategories(e.RowIndex) = Nothing

            ElseIf Not row.Cells(1).Tag Is Nothing Then
                ' The user is deleting a Minor Category that's already saved
                If DirectCast(row.Cells(1).Tag, MinorCategory).ID <> Guid.Empty Then
                    ' Tag is typed as Object, so .Name is resolved at run time under Option Strict
                    ' Off.
                    row.Cells(1).Value = row.Cells(1).Tag.Name
                    errorMessage = "* You cannot remove a minor category that already exists."
                Else
                    majorCategory.MinorCategories(e.RowIndex) = Nothing
                End If
            End If

            lblErrorMessage.Text = errorMessage
            ' An empty message hides the label.
            lblErrorMessage.Visible = errorMessage.Length > 0
        End If

    End Sub

    ' Handles the LinkClicked event of the lnkHelp control.
    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Private Methods"

    ' Determines the next page
    Private Sub SetNextPage()

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            ' Only the first major category's inventory start and end decide the next page. Both
            ' must be above zero to go to the ranges page.
            If Concept.MajorCategories(0).InventoryStart > 0 AndAlso Concept.MajorCategories(0).InventoryEnd > 0 Then
                NextPage = GetType(ConceptEnterMajorCategoryRanges)
            Else
                NextPage = GetType(ConceptEnterPriceLevels)
            End If
        Else
            NextPage = GetType(ConceptSelectMajorInventory)
        End If

    End Sub

    ' Sets the auto generated properties from values in the resource file
    Private Sub SetPropertiesFromResource()

        Title = "Set up minor categories"

        lblErrorMessage.Visible = False

        ' Set the Help link text and the Help dialog text
        lnkHelp.Text = Global.CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.CouponEnterMinor_HelpLinkText
        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = Global.CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.CouponEnterMinor_HelpText

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Concept.Name)
            dgvMinorCategories.AllowUserToDeleteRows = False

        Else
            HeaderTitle = String.Format("Adding '{0}'", Concept.Name)

        End If
    End Sub

    ' Initialize the data in the child controls
    Private Sub LoadData()

        ' Populate the Major Category control with the major categories from the concept
        cmbMajorCategory.Items.Clear()
        ' The combo box lists major categories by Number, whatever order the concept holds them
        ' in.
        cmbMajorCategory.Items.AddRange(Concept.MajorCategories.OrderBy(Function(x) x.Number).ToArray)
        cmbMajorCategory.ValueMember = "ID"
        cmbMajorCategory.DisplayMember = "NumberName"

        ' Clear the Minor Category grid, then force the firing of the cmbMajorCategory.SelectedIndexChanged event with
        ' the selection of the first item
        dgvMinorCategories.Rows.Clear()
        ' Items.Clear left SelectedIndex at -1, so this assignment always raises
        ' SelectedIndexChanged and fills the grid. It throws when the concept has no major
        ' categories.
        cmbMajorCategory.SelectedIndex = 0
        cmbMajorCategory.Focus()

    End Sub

    ' Implements the abstract ValidateForm Method
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean
        Dim sbErrorMessage As New System.Text.StringBuilder

        ' Set initial values
        isValid = True
        lblErrorMessage.Text = String.Empty

        ' Perform field validations
        If Not IsMinorDefined(sbErrorMessage) OrElse DuplicateMinorCategoryExists(sbErrorMessage) Then isValid = False

        ' Set the error message control's properties according to the resulting values
        lblErrorMessage.Text = sbErrorMessage.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return isValid

    End Function

    ' Validates that at least one minor category has been defined in the list
    Private Function IsMinorDefined(ByRef sbError As System.Text.StringBuilder) As Boolean
        Dim isValid As Boolean = True

        For Each majorCategory As Cyvofen.MELVAVEL.DataObjects.MajorCategory In Concept.MajorCategories
            If Not majorCategory.MinorCategories.Any(Function(m) m IsNot Nothing) Then
                sbError.AppendLine(String.Format("* '{0}' major category requires at least one minor category to be defined.", majorCategory.Name))
                isValid = False
            End If

        Next
        Return isValid
    End Function

    ' Validates that duplicate minor categories are not entered
    Private Function DuplicateMinorCategoryExists(ByRef sbError As System.Text.StringBuilder) As Boolean
        Dim isDuplicate As Boolean
        Dim minorDictionary As New Hashtable
        Dim categoryKey As String

        categoryKey = String.Empty
        isDuplicate = False

        ' First create a key from the combination of the major and minor categories and load these 
        ' values into a hashtable. If more than one key with the same name exists we know the list contains
        ' a duplicate value, (case insensitive)
        For Each majorCategory As Cyvofen.MELVAVEL.DataObjects.MajorCategory In Concept.MajorCategories
            For Each minorCategory As Cyvofen.MELVAVEL.DataObjects.MinorCategory In majorCategory.MinorCategories

                If Not minorCategory Is Nothing Then
                    ' The key includes the major name, so the same minor name may appear under
                    ' different major categories. Case is ignored, so "Drinks" with "Soda" and
                    ' "SODA" both give the key "drinks.soda".
                    categoryKey = majorCategory.Name.ToLower & "." & minorCategory.Name.ToLower

                    ' If the key already exists, the minor category name is used in the Error Message text.
                    If minorDictionary.ContainsKey(categoryKey) Then
                        sbError.AppendLine(String.Format("* The '{0}' minor category was entered more than once. Please rename one of the categories.", minorCategory.Name))
                        isDuplicate = True
                    Else
                        minorDictionary.Add(categoryKey, minorCategory.Name)
                    End If

                End If

            Next

        Next

        Return isDuplicate

    End Function

#End Region

End Class
