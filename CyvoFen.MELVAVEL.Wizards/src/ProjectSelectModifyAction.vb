' Wizard page that offers two actions for the project stored in the frame session under
' "ProjectRef": edit its settings or switch it on or off. On entering, it reads that project to
' set the title and to match the toggle button's text, description and image to the project's
' Disabled state. The settings button is enabled only while the project is active. Each button
' moves the frame to its next page.
Imports TorreTo.Shell.Wizard
<System.ComponentModel.ToolboxItem(False)> _
Public Class ProjectSelectModifyAction

    Private Sub ProjectSelectModifyAction_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ProjectSelectModifyAction_WizardPageEnter(sender As System.Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Dim boolValue As Boolean = True
        cmdModifySettings.Image = Resources.Project.Images.project_settings_48x48


        ' If the session holds no project, entering the page throws, so "ProjectRef" must be
        ' stored before this page is shown.
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Project)("ProjectRef") IsNot Nothing Then
            Me.Title = String.Format("What do you want to do with '{0}'?", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Project)("ProjectRef").Name)
            cmdTurnProjectOff.Enabled = True

            Dim projectFlag As Boolean = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Project)("ProjectRef").Disabled

            If Not projectFlag Then
                cmdTurnProjectOff.Text = "Turn off this project"
                cmdTurnProjectOff.Description = "Disable this project."
                cmdTurnProjectOff.Image = Resources.Project.Images.project_shield_delete_48x48
                cmdModifySettings.Enabled = True
            ElseIf projectFlag = boolValue Then
                cmdTurnProjectOff.Text = "Turn on this project"
                cmdTurnProjectOff.Description = "This Project will be activated. All settings have retained their last known values."
                cmdTurnProjectOff.Image = Resources.Project.Images.project_shield_apply_48x48
                cmdModifySettings.Enabled = False
            End If
        Else
            Throw New NullReferenceException("Missing Project Reference")
        End If

    End Sub

    Private Sub cmdModifySettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifySettings.Click
        Me.Frame.Go(GetType(ProjectEnterName))
    End Sub

    Private Sub cmdTurnProjectOff_Click(sender As System.Object, e As System.EventArgs) Handles cmdTurnProjectOff.Click
        Me.Frame.Go(GetType(ProjectTurnOnOff))
    End Sub

End Class
