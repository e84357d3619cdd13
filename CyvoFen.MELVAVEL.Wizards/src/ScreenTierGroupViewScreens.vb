''' <summary>
''' Lists, each time the wizard enters this page, the screens of the controller's current screen
''' tier group, after setting a header that says Managing or Adding depending on the wizard mode.
''' The controller is read from and written to the frame's wizard session under "WizardController",
''' so pages sharing that session share one controller.
''' </summary>
Public Class ScreenTierGroupViewScreens

#Region "Handlers"

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Review this screen tier group"

        If Controller.Mode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Controller.ScreenTierGroup.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Controller.ScreenTierGroup.Name)
        End If

        ' Clearing first keeps rows from piling up when the page is entered again.
        dgvScreens.Rows.Clear()

        For Each item As Cyvofen.MELVAVEL.DataObjects.Screen In Controller.Concept.Screens

            ' Only tiered, non-site screens of this group are listed; the third column adds tiered
            ' and master button counts, so 3 and 2 show 5.
            If item.IsTiered AndAlso _
               Not item.IsSiteScreen AndAlso _
               item.ScreenTierGroupId = Controller.ScreenTierGroup.ID Then
                dgvScreens.Rows.Add(item.Name, _
                                    item.Description, _
                                    item.TieredScreenButtons.Count + _
                                    item.MasterScreenButtons.Count)
            End If
        Next

        NextPage = Controller.GetNextPage(Me)
    End Sub

    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

    End Sub

#End Region

#Region "Properties"

    Public Property Controller() As ScreenTierGroupWizardController
        Get
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(ByVal value As ScreenTierGroupWizardController)
            Frame.WizardSession.Item("WizardController") = value
        End Set
    End Property

#End Region

End Class
