Public Class ErrorReportDialog

  Public Shared Overloads Function ShowDialog(ByVal ex As Exception) As Windows.Forms.DialogResult
    ' Cancel is returned if the dialog's own ShowDialog does not complete.
    ShowDialog = Windows.Forms.DialogResult.Cancel
    Using ErrorDialog As New ErrorReportDialog
      ErrorDialog.InnerException = ex
      ShowDialog = ErrorDialog.ShowDialog
    End Using
  End Function

  Private m_InnerException As Exception = Nothing
  Public WriteOnly Property InnerException() As Exception
    Set(ByVal value As Exception)
      m_InnerException = value
      txtErrorDetails.Text = value.ToString()
    End Set
  End Property

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    ' Both buttons stay disabled from here on, so a second send cannot start on the busy worker.
    OK_Button.Enabled = False
    Cancel_Button.Enabled = False
    pgSendingData.Visible = True
    pgSendingData.Style = ProgressBarStyle.Marquee
    bwSubmitError.RunWorkerAsync()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    If ckRestartApplication.Checked Then
      Application.Restart()
      EndAfterRestart()
    Else
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Me.Close()
    End If
  End Sub

  Private Sub bwSubmitError_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSubmitError.DoWork
    ErrorReport.ReportException(m_InnerException)
  End Sub

  Private Sub bwSubmitError_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSubmitError.RunWorkerCompleted
    ' Runs on the UI thread once the send has finished, whether it worked or failed.
    If ckRestartApplication.Checked Then
      Application.Restart()
      EndAfterRestart()
    Else
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  ''' <summary>
  ''' Ends this instance once Restart has started the new one, forgetting the remembered login first
  ''' as Main does when the application ends. Under Mono, the Application.Exit that Restart calls
  ''' ends only the innermost message loop and disposes the forms of the outer ones, so after a
  ''' report shown from a handler the old instance stayed in its main loop, and a dialog that was
  ''' being shown raised a second error.
  ''' </summary>
  Private Shared Sub EndAfterRestart()
    If ShellApplication.DisableAutoLogon = True Then TorreTo.Shell.RememberUserLogin.Reset()
    Environment.Exit(0)
  End Sub

  Private Sub ErrorReportDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    If e.CloseReason = Windows.Forms.CloseReason.UserClosing Then
      ' While the report is being sent, closing by the user is refused; other close reasons still
      ' go through.
      e.Cancel = bwSubmitError.IsBusy
    End If
  End Sub

  Private Sub ckDisableAutoLogon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDisableAutoLogon.CheckedChanged
    ' Applied on every toggle, not only when a button is pressed.
    ShellApplication.DisableAutoLogon = ckDisableAutoLogon.Checked
  End Sub
End Class
