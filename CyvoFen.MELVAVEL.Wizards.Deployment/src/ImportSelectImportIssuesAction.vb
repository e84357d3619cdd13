''' <summary>
''' Shows the current import's warnings and errors in a grid, filled by a background worker each
''' time the wizard page is entered. The worker reads the Warnings and then the Errors of the
''' "Importer" session item and passes each string to the UI thread through Invoke and the AddRow
''' delegate, with a yellow shield for warnings and a red one for errors. Continue, Cancel and
''' leaving the page all request cancellation, which the worker checks before each row. The shield
''' bitmaps belong to the control and are released when it is disposed.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ImportSelectImportIssuesAction

    ''' <summary>
    ''' Copies of the shield resources kept for the control's lifetime; every row shares one of
    ''' these two instances, so they must not be disposed before the Disposed handler runs.
    ''' </summary>
    Private m_secure_yellow_16x16 As New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)
    Private m_secure_red_16x16 As New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_red_16x16)
    ''' <summary>
    ''' Built once so the worker thread can hand AddRow to Invoke for every row without creating a
    ''' new delegate each time.
    ''' </summary>
    Private dSubAddRow As New SubAddRow(AddressOf AddRow)
    Private Delegate Sub SubAddRow(ByVal Image As Image, ByVal Text As String)

    Private Sub ImportImportIssues_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        cmdContinueItemImport.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.file_go_green_48x48
        cmdCancelImport.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.file_delete_48x48

    End Sub

    Private Sub AddRow(ByVal Image As Image, ByVal Text As String)
        With dgIssueList
            ' Values fill cells in column order, so the grid's first column must hold the image
            ' and the second the text.
            .Rows.Add(Image, Text)
        End With
    End Sub

    Private Sub ImportImportIssues_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "View Import Warnings and Errors"
        HeaderTitle = String.Format("Importing {0}", Frame.GetSession(Of ItemImport)("Importer").Project.Name)

        With dgIssueList
            ' Clearing first keeps a second visit to the page from showing each issue twice.
            .Rows.Clear()
            bwPopulateErrors.RunWorkerAsync()
        End With
    End Sub

    Private Sub cmdContinueItemImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinueItemImport.Click
        If bwPopulateErrors.IsBusy Then
            ' CancelAsync only raises CancellationPending; the worker stops before its next row,
            ' so moving on does not wait for the list to finish.
            bwPopulateErrors.CancelAsync()
        End If

        Frame.Go(GetType(ImportSaveExit))
    End Sub

    Private Sub cmdCancelImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelImport.Click
        If bwPopulateErrors.IsBusy Then
            bwPopulateErrors.CancelAsync()
        End If

        'cancel the import altogether
        Frame.Cancel()
    End Sub

    ''' <summary>
    ''' Runs off the UI thread, so the grid is changed only through Invoke, which waits until each
    ''' row is added. Warnings come first: two warnings and one error give two yellow rows, then one
    ''' red.
    ''' </summary>
    Private Sub bwPopulateErrors_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwPopulateErrors.DoWork
        'warnings
        For Each Warning As String In CType(Frame.WizardSession.Item("Importer"), ItemImport).Warnings
            If Not bwPopulateErrors.CancellationPending Then
                Invoke(dSubAddRow, m_secure_yellow_16x16, Warning)
            Else
                Exit Sub
            End If
        Next

        'errors
        For Each Err As String In CType(Frame.WizardSession.Item("Importer"), ItemImport).Errors
            If Not bwPopulateErrors.CancellationPending Then
                Invoke(dSubAddRow, m_secure_red_16x16, Err)
            Else
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ImportImportIssues_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Leaving by any route stops the worker so it does not keep adding rows to a page that is
        ' no longer shown.
        If bwPopulateErrors.IsBusy Then
            bwPopulateErrors.CancelAsync()
        End If
    End Sub

    Private Sub ImportSelectImportIssuesAction_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_yellow_16x16.Dispose()
        m_secure_red_16x16.Dispose()
    End Sub
End Class
