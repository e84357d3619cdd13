' Saves the prepared item and screen exports, then moves to the status page. Save writes to the
' session's DataFolder when it is non-empty and otherwise calls the exporters' parameterless Save.
' In either case the location is recorded in the current user's settings only when the item export
' reports success.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Data.Authentication

Public Class DeploymentSaveExit
    Private Sub DeploymentSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub DeploymentSaveExit_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Exports are prepared and ready to be saved to file, save?"
        cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.file_apply_48x48
        cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.file_delete_48x48
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Frame.WizardSession("DataFolder") Is Nothing AndAlso Frame.WizardSession("DataFolder").ToString().Length > 0 Then
            ' The screen export and the stored path both depend on the item save returning True;
            ' the screen export's own result is ignored.
            If CType(Frame.WizardSession("ItemExporter"), ItemExport).Save(Frame.WizardSession("DataFolder")) Then
                CType(Frame.WizardSession("ScreenExporter"), ScreenExport).Save(Frame.WizardSession("DataFolder"))
                Security.CurrentUser.Settings("ExportPath") = Frame.WizardSession("DataFolder")
            End If
        Else
            If CType(Frame.WizardSession("ItemExporter"), ItemExport).Save Then
                CType(Frame.WizardSession("ScreenExporter"), ScreenExport).Save()
                Security.CurrentUser.Settings("ExportFile") = Frame.WizardSession("DataFile")
            End If
        End If
        ' Navigation runs whether or not the saves succeeded; only a "DIFS" flag equal to True
        ' keeps the wizard on this page.
        If Frame.WizardSession.Contains("DIFS") Then
            If Frame.WizardSession("DIFS") = True Then
            Else
                Frame.Go(GetType(DeploymentProcessSave))
            End If
        Else
            Frame.Go(GetType(DeploymentProcessSave))
        End If
        ' Persists the user settings even when neither save branch changed them.
        Security.CurrentUser.Save(True)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Frame.Cancel()
    End Sub
End Class
