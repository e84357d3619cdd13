''' <summary>
''' First page of the shift tier wizard: add a new shift tier or manage an existing one.
''' </summary>
Public Class ShiftTierSelectActions

    ''' <summary>
    ''' Loading fails early with an exception when no concept was placed in the session.
    ''' </summary>
    Private Sub ShiftTierSelectActions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Dim concept As DataObjects.Concept = Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
        If concept Is Nothing Then Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        concept.LoadShiftTiers(False)
        ' Managing is offered only when the concept already has at least one shift tier.
        Me.cmdManageShiftTier.Enabled = concept.ShiftTiers.Count > 0
    End Sub

    Private Sub ShiftTierSelectActions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "What do you want to do?"
        Me.linkWhatAreShiftTiers.Text = Resources.Shifts.Text.ShiftTierSelectAction_HelpLinkText
        Me.Frame.HelpDialog.Title = Me.linkWhatAreShiftTiers.Text
        Me.Frame.HelpDialog.HelpText = Resources.Shifts.Text.ShiftTierSelectAction_HelpText
        Me.cmdAddShiftTier.Image = Resources.Shifts.Images.time_add_48x48
        Me.cmdManageShiftTier.Image = Resources.Shifts.Images.time_settings_48x48
    End Sub

    Private Sub cmdAddShiftTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddShiftTier.Click
        ' The mode is written to the session before navigating, because later pages read it. For
        ' example, the shift naming page uses it to choose between the Managing and Adding
        ' headers.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        Me.Frame.Go(GetType(ShiftTierSelectCreateAction))
    End Sub

    Private Sub cmdManageShiftTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManageShiftTier.Click
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        ' Managing first goes to choosing an existing tier. Adding instead goes to the
        ' create-action page.
        Me.Frame.Go(GetType(ShiftTierSelectShiftTier))
    End Sub

    Private Sub linkWhatAreShiftTiers_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatAreShiftTiers.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

End Class
