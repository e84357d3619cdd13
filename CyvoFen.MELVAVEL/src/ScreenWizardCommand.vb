' Opens the screen wizard modally and, after an OK finish, can hand the chosen screen to a
' ScreenDesigner dialog. The three private starters differ only in their first page and in the
' LaunchDesigner flag. LaunchWizard turns these into a WizardMode and goes through
' ConceptSelectConcept when ConceptService has no current concept. On OK it reads "ScreenRef" from
' the wizard session to open the designer.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common
Imports CyvoFen.MELVAVEL.Wizards

Public Class ScreenWizardCommand
    Inherits ReflectionCommand

    Public Const ScreenWizard As String = "Wizard.Screens"
    Public Const ScreenModifyWizard As String = "Wizard.Screens.Modify"
    Public Const ScreenDesignWizard As String = "Wizard.Screens.Design"

    ''' <summary>
    ''' Each launch command constant equals the name of the private Sub it pairs with, for example
    ''' ScreenWizardDesignCommand and LaunchScreenWizardDesign.
    ''' </summary>
    Public Const LaunchScreenWizardCommand As String = "LaunchScreenWizard"
    Public Const ScreenWizardModifyCommand As String = "LaunchScreenWizardModify"
    Public Const ScreenWizardDesignCommand As String = "LaunchScreenWizardDesign"

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    Private Sub LaunchScreenWizard()
        LaunchWizard(GetType(Wizards.ScreenSelectAction), False)
    End Sub

    Private Sub LaunchScreenWizardModify()
        LaunchWizard(GetType(Wizards.ScreenSelectScreen), False)
    End Sub

    Private Sub LaunchScreenWizardDesign()
        LaunchWizard(GetType(Wizards.ScreenSelectScreen), True)
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type, Optional ByVal LaunchDesigner As Boolean = False)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm
                .Title = "Screen"
                .HeaderImage = Wizards.Resources.Screens.Images.Screen

                If StartPage Is GetType(Wizards.ScreenSelectScreen) Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage
                ' This runs after the Manage line, so it takes precedence.
                ' LaunchScreenWizardDesign passes ScreenSelectScreen and True, so the mode is
                ' first set to Manage and then overwritten with Design.
                If LaunchDesigner Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Design

                If (WorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing) Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService).CurrentConcept)
                    .Frame.Go(StartPage)

                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(ConceptSelectConcept))
                End If

                If .ShowDialog(Functions.ParentForm) = DialogResult.OK Then
                    WorkItem.Services.Get(Of ConceptService).CurrentConcept = WorkItem.Services.Get(Of ConceptService).CurrentConcept

                    ' The designer also opens when a wizard page has set "LaunchDesigner" in
                    ' the session, even for entry points that passed False, but only on a
                    ' screen chosen in the wizard: Finish with none chosen opens nothing.
                    If (LaunchDesigner Or .Frame.WizardSession("LaunchDesigner") = True) AndAlso .Frame.WizardSession("ScreenRef") IsNot Nothing Then
                        ' The designer opens inside the wizard's Using block, so the wizard form
                        ' and its session are not disposed until the designer closes, and the
                        ' "ScreenRef" read below still works.
                        Using Designer As New Designers.ScreenDesigner
                            With Designer
                                ' The concept comes from ConceptService after the write-back
                                ' above, not from the wizard's "ConceptRef" entry.
                                .Concept = WorkItem.Services.Get(Of ConceptService).CurrentConcept
                                .Screen = WizardForm.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Screen)("ScreenRef")

                                .ShowDialog(Functions.ParentForm)
                            End With
                        End Using
                    End If

                End If

            End With
        End Using
    End Sub
End Class
