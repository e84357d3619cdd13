' Wizard page that asks whether minor categories get item number ranges, in the same form as the
' major-category question. Entering the page sets its title, its header and its two button images.
' Yes leads to minor range entry, and no leads to price levels.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class ConceptSelectMinorInventory

    Private Sub ConceptSelectMinorInventory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ConceptSelectMinorInventory_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Me.Title = "Do you want to enforce item number ranges for minor categories?"
        ' The header relies on "ConceptRef" already holding a Concept, and it shows that Concept's
        ' Name.
        Me.HeaderTitle = String.Format("Adding '{0}'", MyBase.Frame.GetSession(Of Concept)("ConceptRef").Name)

        Me.cmdYesEnforceMinorRanges.Image = Resources.Concept.Images.concept_right_48x48
        Me.cmdNoEnforceMinorRanges.Image = Resources.Concept.Images.concept_delete_48x48

    End Sub

    Private Sub cmdYesEnforceMinorRanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYesEnforceMinorRanges.Click
        Me.Frame.Go(GetType(ConceptEnterMinorCategoryRanges))
    End Sub

    ''' <summary>
    ''' Declining minor ranges leads to the same price-levels page as declining major ranges.
    ''' </summary>
    Private Sub cmdNoEnforceMinorRanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoEnforceMinorRanges.Click
        Me.Frame.Go(GetType(ConceptEnterPriceLevels))
    End Sub
End Class
