' Asks for the Landing Pad configuration file to export to and keeps its path in the wizard
' session under "DataFile". On entry the text box is prefilled from the user's "ExportFile"
' setting when present, otherwise from the session. Leaving the page writes the text back only if
' ValidateForm passes. At load the page is flagged to require validation, and its next page is the
' review page.
Imports System.Text
Imports System.IO
Imports TorreTo.Data
Imports TorreTo.Data.Authentication

<System.ComponentModel.ToolboxItem(False)> _
Public Class DeploymentSelectDatabase
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Private Variables "
#End Region

#Region " Event Handlers "
    Private Sub DeploymentSelectDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.NextPage = GetType(DeploymentIWayReview)
        Me.MustValidateForm = True

    End Sub

    Private Sub DeploymentSelectDatabase_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Select the Landing Pad server you want to export files to."

        ' When the setting exists it wins over the session, so a path chosen earlier in this
        ' wizard run is replaced on re-entry.
        If (Security.CurrentUser.Settings.ContainsKey("ExportFile")) Then
            txtBrowseFile.Text = Security.CurrentUser.Settings.Item("ExportFile")
        Else
            txtBrowseFile.Text = CType(Me.Frame.WizardSession("DataFile"), String)
        End If

    End Sub

    Private Sub DeploymentSelectDatabase_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' ValidateForm also refreshes the error label and focus, so an invalid path shows the
        ' message while the session keeps its old value.
        If Me.ValidateForm = True Then
            Me.Frame.WizardSession.Item("DataFile") = txtBrowseFile.Text
        End If
    End Sub
#End Region

#Region " Page Events "
    Private Sub cmdBrowseForFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseForFile.Click
        Using oFD As OpenFileDialog = New OpenFileDialog()
            oFD.FileName = "lpad.mdb"
            oFD.Filter = "CyvoFen Landing Pad Configuration|lpad.mdb"
            oFD.InitialDirectory = Application.StartupPath
            oFD.Title = "Select export settings file"
            ' Any result other than Cancel copies the path, and the filter only lists files named
            ' lpad.mdb.
            If oFD.ShowDialog() <> DialogResult.Cancel Then
                txtBrowseFile.Text = oFD.FileName
            End If
        End Using
    End Sub
#End Region

#Region " Page Methods "
    Public Overrides Function ValidateForm() As Boolean
        Dim bReturn As Boolean = True
        Dim sbError As StringBuilder = New StringBuilder()

        ' Or evaluates both sides; File.Exists returns False for an empty string, so an empty box
        ' and a path to no existing file both fail.
        If txtBrowseFile.Text.Length = 0 Or System.IO.File.Exists(txtBrowseFile.Text) = False Then
            sbError.AppendLine("* You must specify a valid filename")
            bReturn = False
            cmdBrowseForFile.Focus()
        End If

        Me.lblErrorMessage.Text = sbError.ToString()
        ' The label is shown only when at least one message was appended.
        Me.lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return bReturn
    End Function
#End Region


End Class
