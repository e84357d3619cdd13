' Wizard page that asks whether to enforce major-category item number ranges. On entry it fills
' its title, header, button images and help link. Each answer branches: yes goes to the major
' range entry page, and no skips ranges and goes straight to price levels. The page shares state
' only through the Frame's session.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class ConceptSelectMajorInventory
    Private Sub ConceptSelectInventoryOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ConceptSelectInventoryOption_WizardPageEnter(ByVal sender As Object, ByVal e As  _
                    TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Me.Title = "Do you want to enforce item number ranges?"
        ' Reads the Concept an earlier page stored under "ConceptRef" and shows its Name. The key
        ' must already hold a Concept when this page is entered.
        Me.HeaderTitle = String.Format("Adding '{0}'", MyBase.Frame.GetSession(Of Concept)("ConceptRef").Name)
        Me.cmdYesEnforceMajorRanges.Image = Resources.Concept.Images.concept_right_48x48
        Me.cmdNoEnforceMajorRanges.Image = Resources.Concept.Images.concept_delete_48x48
        Me.lnkHelpText.Text = Resources.Concept.Text.ConceptItemRanges_HelpLinkText

    End Sub

    Private Sub cmdYesEnforceMajorRanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYesEnforceMajorRanges.Click
        Me.Frame.Go(GetType(ConceptEnterMajorCategoryRanges))
    End Sub

    Private Sub cmdNoEnforceMajorRanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoEnforceMajorRanges.Click
        Me.Frame.Go(GetType(ConceptEnterPriceLevels))
    End Sub

    ''' <summary>
    ''' Help text comes from resources and is shown through the Frame rather than in this page.
    ''' </summary>
    Private Sub lnkHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked

        Me.Frame.ShowHelp(Resources.Concept.Text.ConceptItemRanges_HelpText)

    End Sub
End Class
