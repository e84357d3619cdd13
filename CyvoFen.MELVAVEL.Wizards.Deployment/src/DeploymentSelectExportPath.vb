' Lets the user choose an existing folder and records it in the wizard session as "DataFolder",
' with DeploymentIWayReview set as the next page. On entry, the text box is prefilled from the
' user's saved "ExportPath" setting, or from the session value when no such setting exists.
' ValidateForm checks that the folder exists, and the leave handler stores the path only when that
' check passes.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data.Authentication

Public Class DeploymentSelectExportPath
#Region " Constructor "
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub DeploymentSelectExportPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        NextPage = GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentIWayReview)
        MustValidateForm = True
    End Sub

    Private Sub DeploymentSelectExportPath_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Select the export path"

        ' The saved user setting takes priority over any folder already held in the session.
        If Security.CurrentUser.Settings.ContainsKey("ExportPath") Then
            txtBrowsePath.Text = Security.CurrentUser.Settings("ExportPath")
        Else
            txtBrowsePath.Text = CType(Frame.WizardSession("DataFolder"), String)
        End If



    End Sub

    Private Sub DeploymentSelectExportPath_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            ' Invalid text is not stored, so "DataFolder" keeps whatever value it had before.
            Frame.WizardSession("DataFolder") = txtBrowsePath.Text
        End If

    End Sub

    Private Sub cmdBrowseForPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseForPath.Click
        Using oFolderDialog As FolderBrowserDialog = New FolderBrowserDialog

            oFolderDialog.Description = "Select a path to export to"
            Dim DialogResult As DialogResult = oFolderDialog.ShowDialog(Me.ParentForm)
            ' Any result other than Cancel replaces the text with the dialog's selected path.
            If DialogResult <> Windows.Forms.DialogResult.Cancel Then
                txtBrowsePath.Text = oFolderDialog.SelectedPath
            End If
        End Using
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim bResult As Boolean = True
        Dim oMessage As New Text.StringBuilder

        ' Both an empty box and a path to a folder that does not exist fail, and focus moves to
        ' the browse button so the user can pick a folder.
        If txtBrowsePath.Text.Length = 0 Or Not IO.Directory.Exists(txtBrowsePath.Text) Then
            oMessage.AppendLine("* You must specify a valid foldername")
            bResult = False
            cmdBrowseForPath.Focus()
        End If

        lblErrorMessage.Text = oMessage.ToString
        ' When validation passes the message is empty, so the label is cleared and hidden,
        ' removing any error left from an earlier failed attempt.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)
        Return bResult

    End Function

#End Region

End Class
