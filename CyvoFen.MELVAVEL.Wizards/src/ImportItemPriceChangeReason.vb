Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Asks for the reason (one of the concept's price change reasons) and an optional comment that
''' the item price import logs with each change.
''' </summary>
Public Class ImportItemPriceChangeReason

    Private _CurrentConcept As Concept
    ''' <summary>
    ''' Must be set before the form loads; its reasons fill the list.
    ''' </summary>
    Property CurrentConcept() As Concept
        Get
            Return _CurrentConcept
        End Get
        Set(ByVal value As Concept)
            _CurrentConcept = value
        End Set
    End Property

    ReadOnly Property Reason() As String
        Get
            Return CStr(cmbReason.SelectedItem & String.Empty)
        End Get
    End Property

    ReadOnly Property Comment() As String
        Get
            Return txtComment.Text
        End Get
    End Property

    Private Sub ImportItemPriceChangeReason_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbReason.Items.Clear()
        For Each changeReason As ItemPriceChangeReason In CurrentConcept.ImportItemPriceReasons
            cmbReason.Items.Add(changeReason.Reason)
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Reason.Length = 0 Then
            lblErrorMessage.Text = "* Please select the reason for the price change."
            lblErrorMessage.Visible = True
            Return
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
