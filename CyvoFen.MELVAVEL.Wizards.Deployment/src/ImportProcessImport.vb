Imports CyvoFen.MELVAVEL.Wizards
''' <summary>
''' Runs the ItemImport held under "Importer" on a background worker, then routes by the result.
''' </summary>
Public Class ImportProcessImport
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage
    Private Sub ImportImporting_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        lblStatusText.Text = "Importing Items..."
        lblStatusText.ForeColor = Me.ForeColor
        pgImportingItems.Style = ProgressBarStyle.Marquee
        If Frame.CanGoForward Then
            'if the user clicks next (for what ever crazy reason), go back, don't let them run the action again
            Frame.GoBack()
        Else
            ' RunWorkerCompleted clears the wait cursor. RunWorkerAsync throws if the worker is
            ' still busy.
            Me.ParentForm.UseWaitCursor = True
            bwImport.RunWorkerAsync()
        End If
    End Sub

    Private Sub ImportImporting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Title = "Creating item imports"
        ' Needs "Importer" set to an ItemImport with a Project before this page loads.
        HeaderTitle = String.Format("Importing {0}", Frame.GetSession(Of ItemImport)("Importer").Project.Name)
    End Sub

    Private Sub bwImport_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwImport.DoWork
        ' Runs off the UI thread, so no controls are touched here. Only the value from Import goes
        ' back, through e.Result.
        e.Result = DirectCast(Frame.WizardSession("Importer"), ItemImport).Import()
    End Sub

    Private Sub bwImport_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwImport.RunWorkerCompleted
        pgImportingItems.Style = ProgressBarStyle.Blocks
        pgImportingItems.Value = pgImportingItems.Maximum
        Me.ParentForm.UseWaitCursor = False
        If e.Error Is Nothing AndAlso e.Result = True Then
            'check for errors

            'if no errors, go to summary
            'if no errors on file, but errors when importing the file in the database, go to actions
            If DirectCast(Frame.WizardSession("Importer"), ItemImport).Errors.Count = 0 Then
                ' Warnings without errors also go to the issues page. Only a clean import with at
                ' least one added item goes on to saving.
                If DirectCast(Frame.WizardSession("Importer"), ItemImport).Warnings.Count = 0 Then
                    'no warnings or errors, move to summary screen
                    If DirectCast(Frame.WizardSession("Importer"), ItemImport).AddedItems.Count <> 0 Then
                        'go to next screen, saving
                        Frame.Go(GetType(ImportSaveExit))
                    Else
                        'no items to import
                        SetErrorStatus("No items to import")
                    End If
                Else
                    Frame.Go(GetType(ImportSelectImportIssuesAction))
                End If
            Else
                Frame.Go(GetType(ImportSelectImportIssuesAction))
            End If
        Else
            ' On failure, the first recorded error is shown, or a generic message if none was
            ' recorded.
            If DirectCast(Frame.WizardSession("Importer"), ItemImport).Errors.Count > 0 Then
                SetErrorStatus(DirectCast(Frame.WizardSession("Importer"), ItemImport).Errors(0))
            Else
                SetErrorStatus("System Error, Unable to import File")
            End If
        End If
    End Sub

    Private Sub SetErrorStatus(ByVal Text As String)
        lblStatusText.ForeColor = System.Drawing.Color.Red
        lblStatusText.Text = Text + Chr(13) + Chr(10) + "Click the back button to attempt to fix this error and retry, or click Cancel to exit"
    End Sub
End Class
