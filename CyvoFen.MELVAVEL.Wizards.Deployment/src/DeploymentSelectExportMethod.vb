' Shows the wizard page where the user picks a deployment method: export to a path, landing pad,
' DIFS or iWay. Each button handler clears the same set of shared wizard session keys and sets
' only its own method flag. It then moves the frame to the next page, chosen from flags on the
' Concept stored under "ConceptRef". On every entry the page sets the button images and the DIFS
' caption from the "DeployTo" session value. It also disables the DIFS and iWay buttons, with an
' options hint, when the Concept has them switched off.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data.Authentication

Public Class DeploymentSelectExportMethod
#Region " Class Level Variables"
    Private m_Init As Boolean = True
#End Region

#Region " Private Properties "

    ''' <summary>
    ''' Reads the Concept through the typed GetSession accessor, while other handlers cast
    ''' WizardSession("ConceptRef") directly, so both paths depend on the same session entry.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#End Region

#Region " Private Methods "
    Private Sub DploymentSelectExportMethod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Title = "Select a deployment option"
        ' WizardPageEnter sets this flag again on every entry, so it is also restored when the
        ' user returns with Back.
        Frame.WizardSession("ExportAllModifiers") = True
        cmdDIFS.Visible = False
        ' With cmdDIFS hidden, the other three buttons are stacked 70 pixels apart, at tops 3, 73
        ' and 143, so no gap is left where it stood.
        cmdExportPath.Top = 3
        cmdExportLandingPad.Top = 73
        cmdExportIWay.Top = 143
    End Sub

    Private Sub cmdExportLandingPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportLandingPad.Click
        ' Clearing all eight keys first means that a method chosen earlier, before the user came
        ' back to this page, leaves no flag or data behind for later pages.
        Frame.WizardSession("DIFS") = Nothing
        Frame.WizardSession("IWay") = Nothing
        Frame.WizardSession("Lpad") = Nothing
        Frame.WizardSession("ExportToPath") = Nothing
        Frame.WizardSession("DeployParameterObject") = Nothing
        Frame.WizardSession("DeploymentType") = Nothing
        Frame.WizardSession("DataFolder") = Nothing
        Frame.WizardSession("DataFile") = Nothing
        ' The clear above resets DeploymentType, so landing pad is the only route here that leaves
        ' it set, with the value "DeployAll".
        Frame.WizardSession("DeploymentType") = "DeployAll"
        Frame.WizardSession("Lpad") = True


        ' Landing pad skips the reason page: with LPadSQLEnabled the type page comes next,
        ' otherwise the database selection page.
        If CType(Frame.WizardSession("ConceptRef"), Concept).LPadSQLEnabled Then
            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentSelectType))
        Else
            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentSelectDatabase))
        End If
    End Sub

    Private Sub cmdExportPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportPath.Click
        Frame.WizardSession("DIFS") = Nothing
        Frame.WizardSession("IWay") = Nothing
        Frame.WizardSession("Lpad") = Nothing
        Frame.WizardSession("ExportToPath") = Nothing
        Frame.WizardSession("DeployParameterObject") = Nothing
        Frame.WizardSession("DeploymentType") = Nothing
        Frame.WizardSession("DataFolder") = Nothing
        Frame.WizardSession("DataFile") = Nothing
        Frame.WizardSession("ExportToPath") = True


        ' When deployment history is on, a reason page is shown before the type page; otherwise
        ' the type page follows directly.
        If Concept.EnableDeploymentHistory Then
            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentEnterReason))
        Else

            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentSelectType))
        End If


    End Sub

    Private Sub cmdDIFS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDIFS.Click
        Frame.WizardSession("DIFS") = Nothing
        Frame.WizardSession("IWay") = Nothing
        Frame.WizardSession("Lpad") = Nothing
        Frame.WizardSession("ExportToPath") = Nothing
        Frame.WizardSession("DeployParameterObject") = Nothing
        Frame.WizardSession("DeploymentType") = Nothing
        Frame.WizardSession("DataFolder") = Nothing
        Frame.WizardSession("DataFile") = Nothing
        ' Only the DIFS flag is set; no parameter object or data folder is prepared here.
        Frame.WizardSession("DIFS") = True


        If Concept.EnableDeploymentHistory Then
            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentEnterReason))
        Else

            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentSelectType))
        End If

    End Sub

    Private Sub cmdExportIWay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportIWay.Click

        Frame.WizardSession("DIFS") = Nothing
        Frame.WizardSession("IWay") = Nothing
        Frame.WizardSession("Lpad") = Nothing
        Frame.WizardSession("ExportToPath") = Nothing
        Frame.WizardSession("DeployParameterObject") = Nothing
        Frame.WizardSession("DeploymentType") = Nothing
        Frame.WizardSession("DataFolder") = Nothing
        Frame.WizardSession("DataFile") = Nothing


        ' iWay is the only route that builds a parameter object, using the Concept's iWay payload
        ' folder; every other route leaves "DeployParameterObject" cleared.
        Dim oParameterObject As DeployParametersObject = New DeployParametersObject(System.DateTime.Now, 0, System.DateTime.MinValue, "Menu", Concept.iWayPayloadFolderPath)

        Frame.WizardSession("DeployParameterObject") = oParameterObject

        Frame.WizardSession("IWay") = True


        If Concept.EnableDeploymentHistory Then
            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentEnterReason))
        Else
            Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentSelectType))

        End If
    End Sub

    Private Sub DeploymentSelectExportMethod_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Frame.WizardSession("ExportAllModifiers") = True
        Dim oParentWiz As AeroWizard = CType(Me.FindForm(), AeroWizard)
        ' Removing before adding keeps exactly one subscription, even though this runs on every
        ' page entry.
        RemoveHandler oParentWiz.BackButtonClicked, AddressOf BackButtonClickEventHandler
        AddHandler oParentWiz.BackButtonClicked, AddressOf BackButtonClickEventHandler

        cmdExportLandingPad.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_shield_blue_48x48
        cmdExportPath.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_shield_yellow_48x48
        cmdDIFS.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_blue_right_48x48
        cmdExportIWay.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_blue_right_48x48

        Dim oConcept As Concept
        oConcept = TryCast(Frame.WizardSession("ConceptRef"), Concept)
        ' Lowercasing makes the match case-insensitive, so "Site" and "SITE" both pick the first
        ' caption. Any value other than the three below leaves the designer text on cmdDIFS.
        Dim sDeployTo As String = LCase(DirectCast(Frame.WizardSession("DeployTo"), String))

        If sDeployTo = "site" Then
            cmdDIFS.Text = "Deploy to Site"
            cmdDIFS.Description = "Deploy directly to the site. Schedule a deployment for a future date or time, or deploy now."
        Else
            If sDeployTo = "multisite" Then
                cmdDIFS.Text = "Deploy to Multiple Sites"
                cmdDIFS.Description = "Deploy Multiple sites. Schedule a deployment for a future date or time, or deploy now."
            Else
                If sDeployTo = "sitegroup" Then
                    cmdDIFS.Text = "Deploy to the Site Group"
                    cmdDIFS.Description = "Deploy directly to the sites that belong to this site group. Schedule a deployment for a future date or time, or deploy now."
                End If
            End If
        End If

        If CType(Frame.WizardSession("ConceptRef"), Concept).DIFSEnabled = False Then
            cmdDIFS.Enabled = False
            ' The EndsWith check stops the hint from being appended again each time the page is
            ' re-entered.
            If Not cmdDIFS.Text.EndsWith(" [To enable direct deployment go to Tools->Options]") Then cmdDIFS.Text = cmdDIFS.Text & " [To enable direct deployment go to Tools->Options]"
        End If

        If oConcept Is Nothing Or oConcept.IsiWayDeployEnabled = False Then
            If Not cmdExportIWay.Text.EndsWith(" [To enable go to Tools->Options]") Then cmdExportIWay.Text = cmdExportIWay.Text & " [To enable go to Tools->Options]"
            cmdExportIWay.Enabled = False
        End If

        m_Init = False
    End Sub

    Private Sub BackButtonClickEventHandler(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.AeroWizard.CancelEventArgs)

    End Sub
#End Region

End Class
