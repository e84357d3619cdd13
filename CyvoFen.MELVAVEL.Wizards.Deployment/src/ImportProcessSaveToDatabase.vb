' Saves the import held in the wizard session under "Importer" without blocking the UI. Entering
' the page sets the titles, shows a marquee progress bar and wait cursor, then starts bwSave.
' DoWork calls Save on a worker thread. The completion handler runs back on the UI thread and
' either shows the error in red, leaving the page open, or finishes the wizard.
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class ImportProcessSaveToDatabase

    Private Sub ImportProcessSaveToDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ImportProcessSaveToDatabase_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Saving imported items"
        Me.HeaderTitle = String.Format("Importing {0}", Me.Frame.GetSession(Of ItemImport)("Importer").Project.Name)

        lblStatusText.Text = "Saving Items..."
        ' The colour is reset because an earlier failed save turns the label red.
        lblStatusText.ForeColor = Me.ForeColor

        pgImportingItems.Style = ProgressBarStyle.Marquee
        Me.ParentForm.UseWaitCursor = True
        'Begin the saving in the background.
        bwSave.RunWorkerAsync()

    End Sub

    Private Sub bwSave_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSave.DoWork
        ' Any exception thrown by Save is captured by the BackgroundWorker and arrives as e.Error
        ' in the completion handler instead of escaping the worker thread.
        e.Result = DirectCast(Me.Frame.WizardSession("Importer"), ItemImport).Save()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after Save returns or throws, and the wizard finishes only when Save succeeded.
    ''' </summary>
    Private Sub bwSave_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSave.RunWorkerCompleted
        ' The bar is shown full on both success and failure, replacing the indeterminate marquee.
        pgImportingItems.Style = ProgressBarStyle.Blocks
        pgImportingItems.Value = pgImportingItems.Maximum

        Me.Parent.UseWaitCursor = False

        If e.Error IsNot Nothing Then
            lblStatusText.Text = "Saving items failed: " & e.Error.Message
            lblStatusText.ForeColor = System.Drawing.Color.Red
            ' Returning here leaves the wizard open so the error message stays visible.
            Return
        End If

        Me.Frame.Finish()
    End Sub

End Class
