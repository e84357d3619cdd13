' Shows the last confirmation step before saving, titled with the name of the project held by the
' session importer. Save moves to the ImportProcessSaveToDatabase page, which does the actual
' save, and Cancel abandons the wizard.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.Wizards.Resources

<ToolboxItem(False)> _
Public Class ImportSaveExit

    Private Sub ImportSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = Dockstyle.Fill
    End Sub

    Private Sub ImportSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The project name is read from the "Importer" session object, so its Project must be set
        ' before this page is entered.
        Me.Title = String.Format("Import is complete, save items to {0}", Me.Frame.GetSession(Of ItemImport)("Importer").Project.Name)
        Me.HeaderTitle = String.Format("Importing {0}", Me.Frame.GetSession(Of ItemImport)("Importer").Project.Name)

        Me.cmdSave.Image = Items.Images.items_check_48x48
        Me.cmdCancel.Image = Items.Images.items_delete_48x48
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Nothing is saved here; the target page starts the save when it is entered.
        Me.Frame.Go(GetType(ImportProcessSaveToDatabase))
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Frame.Cancel()
    End Sub

End Class
