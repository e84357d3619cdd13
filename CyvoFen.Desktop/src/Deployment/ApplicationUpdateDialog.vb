' Shows the progress of a ClickOnce application update in a dialog with an expandable
' release-notes panel. The caller feeds progress through UpdateStatus and a notes address through
' UpdateNotes. The Load handler records the collapsed and expanded sizes that More_Button switches
' between. OK is enabled only once progress reaches its maximum, while Cancel asks the current
' deployment to stop its asynchronous update.
Namespace Deployment
Public Class ApplicationUpdateDialog

    Private m_SmallSize As Size
    Private m_LargeSize As Size

    Private Sub ApplicationUpdateDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_SmallSize = Me.Size
        ' The expanded height adds the separator and notes browser heights to the collapsed form,
        ' e.g. 200 + 2 + 150 = 352.
        m_LargeSize = New Size(Me.Width, Me.Height + Me.lblMoreLine.Height + Me.wbUpdateNotes.Height)
    End Sub

    Public Sub UpdateNotes(ByVal Url As Uri)
        If Url IsNot Nothing Then
            wbUpdateNotes.Navigate(Url)
            More_Button.Enabled = True
        Else
            wbUpdateNotes.Visible = False
            lblMoreLine.Visible = False
            More_Button.Enabled = False
        End If
    End Sub

    Public Sub UpdateStatus(ByVal Title As String, ByVal Text As String, ByVal CurrentStatus As Integer, ByVal MaxStatus As Integer)

        ' An empty title leaves the current caption unchanged.
        If Title.Length > 0 Then
            Me.Text = Title
        End If
        Me.lblUpdateStatus.Text = Text
        ' Maximum is set before Value, so a value above the old maximum is not rejected.
        Me.pbStatus.Maximum = MaxStatus
        Me.pbStatus.Value = CurrentStatus
        ' For example, 5 of 5 enables OK and disables Cancel, while 3 of 5 does the reverse.
        Me.OK_Button.Enabled = (CurrentStatus = MaxStatus)
        Me.Cancel_Button.Enabled = Not (CurrentStatus = MaxStatus)

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        ' This only requests cancellation and leaves the dialog open.
        System.Deployment.Application.ApplicationDeployment.CurrentDeployment.UpdateAsyncCancel()

    End Sub

    Private Sub More_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles More_Button.Click

        ' Only an exact match with the collapsed height expands the form; any other height
        ' collapses it.
        If Me.Size.Height = m_SmallSize.Height Then
            Me.Size = m_LargeSize
            Me.lblMoreLine.Visible = True
            Me.wbUpdateNotes.Visible = True
            Me.More_Button.Text = "Less"
        Else
            Me.Size = m_SmallSize
            Me.lblMoreLine.Visible = False
            Me.wbUpdateNotes.Visible = False
            Me.More_Button.Text = "More"
        End If

    End Sub

End Class
End Namespace
