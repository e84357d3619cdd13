Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Names the concept's cost centers, one grid row a cost center numbered by its row.
''' </summary>
Public Class ConceptEnterCostCenters

    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' True only when the session's WizardMode is WizardModify; any other mode, including add, gets
    ''' the "Adding" header and always routes to ConceptSelectPreCategory.
    ''' </summary>
    Private ReadOnly Property IsModify() As Boolean
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify
        End Get
    End Property

    Private Sub ConceptEnterCostCenters_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ConceptEnterCostCenters_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Set up cost centers"
        HeaderTitle = String.Format(If(IsModify, "Managing '{0}'", "Adding '{0}'"), Concept.Name)
        lnkHelpText.Text = Resources.Concept.Text.ConceptEnterCostCenters_HelpLinkText
        Frame.HelpDialog.Title = lnkHelpText.Text
        Frame.HelpDialog.HelpText = Resources.Concept.Text.ConceptEnterCostCenters_HelpText
        lblErrorMessage.Visible = False

        ' The grid is cleared before it is refilled, so entering the page again does not stack a
        ' second copy of the rows; each row shows the stored Number and Name.
        dgvCostCenters.Rows.Clear()
        For Each center As CostCenter In Concept.CostCenters
            dgvCostCenters.Rows.Add(center.Number, center.Name)
        Next

        ' As after the prep categories: a concept being modified that has prep categories goes
        ' straight to them, otherwise the user is asked first.
        If IsModify AndAlso Concept.PrepCategories.Count > 0 Then
            ' NextPage is worked out on every entry, not once at load, because it depends on the
            ' mode and on the current PrepCategories count.
            NextPage = GetType(ConceptEnterPrepCategories)
        Else
            NextPage = GetType(ConceptSelectPreCategory)
        End If
    End Sub

    Private Sub ConceptEnterCostCenters_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' An invalid grid returns here, leaving CostCenters exactly as it was.
        If Not ValidateForm() Then Return
        Dim names As List(Of String) = WizardUtilities.GridNames(dgvCostCenters, "CostCenterName")
        With Concept.CostCenters
            ' Existing centers are reused by position, then renamed and renumbered from 1. For
            ' example, with 3 stored centers and 4 grid names, the first 3 are renamed and
            ' numbered 1 to 3, and a new center is created with Number 4.
            For i As Integer = 0 To names.Count - 1
                If i < .Count Then
                    .Item(i).Name = names(i)
                    .Item(i).Number = i + 1
                Else
                    Dim center As CostCenter = Concept.CreateCostCenter()
                    center.Name = names(i)
                    center.Number = i + 1
                    .Add(center)
                End If
            Next
            ' Surplus centers are removed from the end until the count matches the names. For
            ' example, 3 stored centers and 2 names: the first two are renamed, and the third is
            ' removed here.
            Do While .Count > names.Count
                .Remove(.Item(.Count - 1), True)
            Loop
        End With
    End Sub

    ' UserAddedRow too: Mono adds the new row after a typed row without RowsAdded.
    Private Sub dgvCostCenters_RowsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvCostCenters.RowsAdded, dgvCostCenters.UserDeletedRow, dgvCostCenters.UserAddedRow
        WizardUtilities.NumberRows(dgvCostCenters, "CostCenterNumber")
    End Sub

    Private Sub lnkHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim names As List(Of String) = WizardUtilities.GridNames(dgvCostCenters, "CostCenterName")
        ' The label text doubles as the result, so an empty text means valid. An empty grid gets
        ' the fixed message; otherwise the text returned by CheckNames decides.
        lblErrorMessage.Text = If(names.Count < 1, "* At least one cost center must be entered.", WizardUtilities.CheckNames(names, "cost center"))
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return lblErrorMessage.Text.Length = 0
    End Function

End Class
