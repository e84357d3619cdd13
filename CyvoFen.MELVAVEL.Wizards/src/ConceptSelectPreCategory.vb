' Asks, while a concept is being added, whether prep categories should be used, and branches the
' wizard on the answer. Yes leads to ConceptEnterPrepCategories, and no skips straight to
' ConceptSelectPrepSequence.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Shell
Imports CyvoFen.MELVAVEL.Wizards.Resources.Concept


Public Class ConceptSelectPreCategory
    Inherits SegoeUIWizardPage
    Private Sub ConceptSelectPreCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.Dock = DockStyle.Fill
    End Sub

    Private Sub ConceptSelectPreCategory_WizardPageEnter(ByVal sender As System.Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Do you want to use prep categories?"
        ' Expects "ConceptRef" to be in the session already, because the header names the concept
        ' being added.
        Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Concept)("ConceptRef").Name)

        Me.cmdYesPrepCategories.Image = Images.concept_right_48x48
        Me.cmdNoPrepCategories.Image = Images.concept_delete_48x48
    End Sub

    ''' <summary>
    ''' Neither branch writes to the session; the answer is carried only by which page comes next.
    ''' </summary>
    Private Sub cmdYesPrepCategories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYesPrepCategories.Click
        Me.Frame.Go(GetType(ConceptEnterPrepCategories))
    End Sub

    Private Sub cmdNoPrepCategories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoPrepCategories.Click
        Me.Frame.Go(GetType(ConceptSelectPrepSequence))
    End Sub
End Class
