' Lets the user start the item import or cancel the wizard. Entering the page sets the title,
' button images and a header naming the importer's project. Start navigates to the
' ImportProcessImport page.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.Wizards.Resources

<ToolboxItem(False)> _
Public Class ImportSelectAction

    ''' <summary>
    ''' The handler names differ from the class name, but the Handles clauses alone bind them to
    ''' this page's events.
    ''' </summary>
    Private Sub ImportStartImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = Dockstyle.Fill
    End Sub

    Private Sub ImportStartImport_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Start Item Import"
        Me.cmdStartImport.Image = PNG_eVista_48x48.file_go_green_48x48
        Me.cmdCancelItemImport.Image = PNG_eVista_48x48.file_delete_48x48

        ' Requires the "Importer" session object and its Project to exist already.
        Me.HeaderTitle = String.Format("Importing {0}", Me.Frame.GetSession(Of ItemImport)("Importer").Project.Name)
    End Sub

    Private Sub cmdStartImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStartImport.Click
        Me.Frame.Go(GetType(ImportProcessImport))
    End Sub

    Private Sub cmdCancelItemImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelItemImport.Click
        Me.Frame.Cancel()
    End Sub
End Class
