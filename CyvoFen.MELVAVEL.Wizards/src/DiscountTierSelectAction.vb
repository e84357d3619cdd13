' Offers the first discount-tier wizard choice for the concept stored under the "ConceptRef"
' session key: add a new tier or manage existing ones. Load requires that concept and enables
' managing only when it has tiers. Entering the page sets its text, images and the frame's shared
' help dialog.
Imports TorreTo.Shell


Public Class DiscountTierSelectAction

    Private Sub DiscountTierSelectAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill
        ' A missing concept raises the exception below instead of showing the page, so the concept
        ' must be in the session before this page loads.
        If Not Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef") Is Nothing Then
            Dim concept As DataObjects.Concept = Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
            concept.LoadDiscountTiers(False)
            ' Zero tiers leaves nothing to manage, so the button is disabled; one or more enables
            ' it.
            If concept.DiscountTiers.Count = 0 Then
                Me.cmdManageDiscountTier.Enabled = False
            Else
                Me.cmdManageDiscountTier.Enabled = True
            End If
            concept = Nothing
        Else
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If

    End Sub

    Private Sub DiscountTierSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()

    End Sub


    Private Sub cmdAddDiscountTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddConceptTier.Click
        Me.Frame.Go(GetType(DiscountTierSelectCreateAction))

    End Sub

    Private Sub cmdManageDiscountTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManageDiscountTier.Click
        ' The mode goes into the shared wizard session before Go, so it is already set when the
        ' selection page opens.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(DiscountTierSelectDiscountTier))

    End Sub

    Private Sub linkWhatAreShiftTiers_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatAreShiftTiers.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' The link text is assigned before the help dialog title because the title copies it.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        'Set Default values

        'Page properties
        Me.Title = "What do you want to do?"

        'Help link
        Me.linkWhatAreShiftTiers.Text = Resources.Discounts.Text.DiscountSelectAction_HelpLinkText

        'Help dialog properties
        Me.Frame.HelpDialog.Title = Me.linkWhatAreShiftTiers.Text
        Me.Frame.HelpDialog.HelpText = Resources.Discounts.Text.DiscountSelectAction_HelpText

        'Set buttons
        Me.cmdAddConceptTier.Image = Resources.Discounts.Images.discount_add_48x48
        Me.cmdManageDiscountTier.Image = Resources.Discounts.Images.discount_settings_48x48

    End Sub

#End Region

End Class
