' Wizard page that turns the session's "ProjectRef" project off or back on, depending on its
' Disabled flag. On entry the title, button text, description and image are chosen from that flag.
' The button's click then flips the flag and saves the project. After turning it off the wizard
' finishes; after turning it on the wizard moves to ProjectSelectModifyAction.
Imports TorreTo.Shell

Public Class ProjectTurnOnOff

#Region " Form Load Events "

    ''' <summary>
    ''' Setup the dock properties
    ''' </summary>
    Private Sub ProjectTurnOnOff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
    End Sub

    Private Sub ProjectTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Dim btnON As Boolean = True
        Dim projectStatus As Boolean

        'Reset error flags
        lblErrorMessage.Visible = False

        'Change the title and header based on the action        
        HeaderTitle = String.Format("Managing '{0}' Project", Frame.GetSession(Of DataObjects.Project)("ProjectRef").Name)

        'Set the default title and description
        projectStatus = Frame.GetSession(Of DataObjects.Project)("ProjectRef").Disabled

        ' Disabled False means the project is on, so the page offers to turn it off. Because btnON
        ' is True, the ElseIf covers exactly the remaining case, a disabled project.
        If Not projectStatus Then
            Title = "Are you sure you want to turn off this project?"
            cmdTurnProjectOnOff.Text = "I'm sure, turn off this project"
            cmdTurnProjectOnOff.Description = "Disable this project. I don't want to use it anymore."
            cmdTurnProjectOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.project_shield_delete_48x48
        ElseIf projectStatus = btnON Then
            Title = "Would you like to turn on this project?"
            cmdTurnProjectOnOff.Text = "Yes, turn on this project"
            cmdTurnProjectOnOff.Description = "This project will be activated. All settings have retained thier last known values"
            cmdTurnProjectOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.project_shield_apply_48x48
        End If
    End Sub

    Private Sub cmdTurnProjectOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnProjectOnOff.Click
        Dim btnON As Boolean = True
        Dim btnOFF As Boolean = False
        Dim projectStatus As Boolean
        ' Both branches change and save this same session object, so later pages read the new
        ' Disabled value from it.
        Dim cjObject As DataObjects.Project = Frame.GetSession(Of DataObjects.Project)("ProjectRef")

        projectStatus = cjObject.Disabled

        'Disable the current action
        If Not projectStatus Then

            ' ValidateForm here always returns True, so turning off goes straight to setting
            ' Disabled True, saving and finishing the wizard.
            If ValidateForm() Then
                cjObject.Disabled = btnON
                cjObject.Save(False)
                Frame.Finish()
            End If

            'Enable the current action
        ElseIf projectStatus = btnON Then
            ' Turning on saves Disabled False and keeps the wizard open by going to
            ' ProjectSelectModifyAction instead of finishing.
            cjObject.Disabled = btnOFF
            cjObject.Save(False)
            Frame.Go(GetType(ProjectSelectModifyAction))

        End If

        cjObject = Nothing

    End Sub

#End Region

#Region " Validation "

    Public Overloads Overrides Function ValidateForm() As Boolean
        Dim Valid As Boolean = True
        Dim ErrorSummary As New System.Text.StringBuilder

        ' No checks are made, so the result is always True.
        Return Valid
    End Function

#End Region

End Class
