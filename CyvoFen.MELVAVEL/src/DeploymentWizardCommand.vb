' Opens the deployment wizard as a modal dialog starting at the deployment action page. One
' private launcher calls LaunchWizard. LaunchWizard sets no wizard mode. It only attaches the
' current concept, or sends the user to concept selection first with the start page saved in the
' session. After an OK result it reassigns the current concept.
Imports System.Drawing
Imports CyvoFen.MELVAVEL.Wizards.Deployment.Resources
Imports CyvoFen.MELVAVEL.Wizards.Deployment
Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard


Public Class DeploymentWizardCommand
    Inherits ReflectionCommand


#Region " Constants "

    ''' <summary>
    ''' Only LaunchDeploymentWizardModule has a matching method name in this class.
    ''' </summary>
    Public Const DeploymentWizard As String = "Deployments"
    Public Const DeploymentSiteWizard As String = "Wizard.Deployments.Site"
    Public Const DeploymentSiteGroupWizard As String = "Wizard.Deployments.SiteGroup"
    Public Const DeploymentStatus As String = "Wizard.Deployments.DIFSStatus"
    Public Const LaunchDeploymentWizardModule As String = "LaunchDeploymentWizard"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#End Region

#Region " Wizard Launching "

    Private Sub LaunchDeploymentWizard()
        LaunchWizard(GetType(DeploymentSelectAction))
    End Sub

    ''' <summary>
    ''' Uses the site-group image as the header whatever the start page is.
    ''' </summary>
    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard
            With aero
                .Title = "Deployment"
                .HeaderImage = Wizards.Resources.SiteGroup.Images.group_search_48x48

                ' A missing current concept is not an error: StartPage goes under NextPage and
                ' ConceptSelectConcept is shown first.
                If WorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService)().CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(ConceptSelectConcept))
                End If

                If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept = WorkItem.Services.Get(Of ConceptService)().CurrentConcept ' refresh view
                End If

            End With

        End Using

    End Sub

#End Region

End Class
