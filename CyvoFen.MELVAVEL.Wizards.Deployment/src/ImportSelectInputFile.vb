''' <summary>
''' First page of the item import wizard, where the user picks the XML file to import. On entry it
''' sets the titles and help text and shows the file name already stored on the "Importer" session
''' item; on leaving it writes the text box back to that item. ValidateForm accepts only a non-empty
''' path to an existing file and shows an error label otherwise.
''' </summary>
Public Class ImportSelectInputFile
    Private Sub ImportSelectInputFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill

        MustValidateForm = True
        ' Set once on load, so this page always leads to the same next page.
        NextPage = GetType(ImportSelectAction)
    End Sub

    Private Sub ImportSelectInputFile_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResources()

        ' Shows the path stored earlier, so returning to this page keeps the previous choice.
        txtBrowseFile.Text = Frame.GetSession(Of ItemImport)("Importer").FileName
        lblErrorMessage.Text = String.Empty
    End Sub

    Private Sub ImportSelectInputFile_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Stores the text as typed, whether or not ValidateForm accepted it.
        CType(Frame.WizardSession.Item("Importer"), ItemImport).FileName = txtBrowseFile.Text
    End Sub

    Private Sub cmdBrowseForFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseForFile.Click
        Using OpenDialog As New OpenFileDialog

            OpenDialog.Filter = "XML Files|*.xml"
            OpenDialog.Title = "Browse For Import File"
            OpenDialog.Multiselect = False
            OpenDialog.FileName = ""

            ' The dialog refuses names that do not exist, but the text box can still be typed
            ' into, so ValidateForm checks again.
            OpenDialog.CheckFileExists = True

            If OpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtBrowseFile.Text = OpenDialog.FileName
            End If
        End Using
    End Sub

    Private Sub lnkHelpText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub SetPropertiesFromResources()

        Title = "Select the POSitouch menu item file that you want to import"
        HeaderTitle = String.Format("Importing {0}", Frame.GetSession(Of ItemImport)("Importer").Project.Name)

        'Set the help strings
        Frame.HelpDialog.Title = lblHelpText.Text
        ' The help dialog is shared by the frame, so each page sets its own title and text when
        ' entered.
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Items.Text.ImportSelectInputFile_HelpText
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim _valid As Boolean = True

        lblErrorMessage.Text = ""
        ' Or evaluates both sides; File.Exists is false for an empty path, so the result matches.
        ' An empty box or a missing "a.xml" both fail.
        If txtBrowseFile.Text.Length = 0 Or Not System.IO.File.Exists(txtBrowseFile.Text) Then
            _valid = False
            lblErrorMessage.Text = "You must select a valid file name"
        End If

        ' The label is shown only on failure, so a valid retry hides an earlier message.
        lblErrorMessage.Visible = Not _valid

        Return _valid
    End Function
End Class
