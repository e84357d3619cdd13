' Lists the concept's screen tier groups in a grid and makes the chosen one active on the shared
' wizard controller. Each row keeps the group's ID in a column named "clmnId". The Next path reads
' the ID from the first selected row during validation. A double-click on a data row reads the ID
' from that row and navigates straight away. Both paths pass that Guid to
' SetActiveScreenTierGroup.
Imports System.Windows.Forms
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenTierGroupSelectScreenTierGroup
    Inherits WizardPage

    Public Property Controller() As ScreenTierGroupWizardController
        Get
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(ByVal value As ScreenTierGroupWizardController)
            Frame.WizardSession("WizardController") = value
        End Set
    End Property

#Region " Events "

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' set my message if applicable and possible
        Me.Title = "Select the screen tier group you would like to manage"

        ' Groups are reloaded and the grid is cleared before refilling, so entering the page again
        ' does not leave duplicate rows.
        Controller.Concept.LoadScreenTierGroups(False)

        Me.dgvGroups.Rows.Clear()
        For Each group As ScreenTierGroup In Controller.Concept.ScreenTierGroups
            dgvGroups.Rows.Add(group.Name, _
                               group.Description, _
                               group.ScreenTiers.Count, _
                               group.ID)
        Next

        ' always valid to prevent a next or cancel
        Me.MustValidateForm = True

        ' Set my next action directly
        Me.NextPage = Controller.GetNextPage(Me)

    End Sub


    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
    End Sub

    ''' <summary>
    ''' Starts from the base result and only ever lowers it. If no row is selected the result is
    ''' False. Otherwise the first selected row's ID becomes the active group, and the base result
    ''' stands.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        ' call my base
        ValidateForm = MyBase.ValidateForm

        ' Assume success unless specifically stated otherwise
        If Me.dgvGroups.SelectedRows.Count > 0 Then
            ' The cell value is converted with CType to Guid, so the ID column must hold a Guid.
            Controller.SetActiveScreenTierGroup(CType(dgvGroups.SelectedRows(0).Cells("clmnId").Value, Guid))
        Else
            ValidateForm = False
        End If

    End Function

    Private Sub dgvGroups_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGroups.CellDoubleClick
        ' A RowIndex of -1 means the header row was double-clicked, so the click is ignored.
        If e.RowIndex > -1 Then
            Controller.SetActiveScreenTierGroup(CType(dgvGroups.Rows(e.RowIndex).Cells("clmnId").Value, Guid))
            ' This path navigates directly using the controller's current next page instead of
            ' going through ValidateForm.
            Frame.Go(Controller.GetNextPage(Me))
        End If
    End Sub

#End Region
End Class
