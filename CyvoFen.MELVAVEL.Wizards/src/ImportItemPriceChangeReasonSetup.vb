Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Edits the concept's item price change reasons: rename them or add new ones. OK saves them.
''' </summary>
Public Class ImportItemPriceChangeReasonSetup

    Private _CurrentConcept As Concept
    Property CurrentConcept() As Concept
        Get
            Return _CurrentConcept
        End Get
        Set(ByVal value As Concept)
            _CurrentConcept = value
        End Set
    End Property

    Private Sub ImportItemPriceChangeReasonSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The reasons are reloaded before the grid is filled, so the grid shows what
        ' LoadItemPriceChangeReasons returns.
        CurrentConcept.LoadItemPriceChangeReasons()
        dgvReasons.Rows.Clear()
        For Each changeReason As ItemPriceChangeReason In CurrentConcept.ImportItemPriceReasons
            ' The ReasonId cell carries each reason's id, so OK can match rows back to existing
            ' reasons.
            dgvReasons.Rows.Add(changeReason.ReasonId, changeReason.Reason)
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' EndEdit commits a cell still being edited, so its text is checked and saved with the
        ' rest.
        dgvReasons.EndEdit()
        ' CheckNames returns an error text, or an empty string when the names pass. Any text stops
        ' the save before any reason is changed.
        lblErrorMessage.Text = WizardUtilities.CheckNames(WizardUtilities.GridNames(dgvReasons, "Reason"), "reason")
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        If lblErrorMessage.Text.Length > 0 Then Return

        For Each row As DataGridViewRow In dgvReasons.Rows
            If row.IsNewRow Then Continue For
            Dim changeReason As ItemPriceChangeReason = Nothing
            ' A row added in the grid has no ReasonId. Such a row, or one whose id is not found,
            ' gets a new reason with a fresh Guid added to the concept.
            If row.Cells("ReasonId").Value IsNot Nothing Then
                Dim id As Guid = CType(row.Cells("ReasonId").Value, Guid)
                changeReason = CurrentConcept.ImportItemPriceReasons.Find(Function(r) r.ReasonId = id)
            End If
            If changeReason Is Nothing Then
                changeReason = New ItemPriceChangeReason() With {.ReasonId = Guid.NewGuid, .ConceptId = CurrentConcept.ID}
                CurrentConcept.ImportItemPriceReasons.Add(changeReason)
            End If
            ' Reasons with no row in the grid are left as they are; only rows in the grid are
            ' written.
            changeReason.Reason = CStr(row.Cells("Reason").Value).Trim
        Next
        CurrentConcept.SaveItemPriceChangeReasons()
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
