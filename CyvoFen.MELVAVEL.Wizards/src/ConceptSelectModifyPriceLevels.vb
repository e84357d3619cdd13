' Shows how many price levels the session's concept has, then lets the user go on to edit the
' levels or cancel the wizard. The title is rebuilt from the session's concept each time the page
' is entered. Choosing to update sets the "ManagePriceLevels" flag in the session before moving to
' ConceptEnterPriceLevels.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Shell
Imports CyvoFen.MELVAVEL.Wizards.Resources.Concept

Public Class ConceptSelectModifyPriceLevels
    Inherits WizardPage
    ''' <summary>
    ''' Reads "ConceptRef" from the session on every access, so it reflects whichever concept is
    ''' stored there at that moment.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub ConceptSelectModifyPriceLevels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.Dock = DockStyle.Fill
    End Sub

    Private Sub ConceptSelectModifyPriceLevels_WizardPageEnter(ByVal sender As System.Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdUpdatePriceLevels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdatePriceLevels.Click
        Me.Frame.WizardSession.Item("ManagePriceLevels") = True
        Me.Frame.Go(GetType(ConceptEnterPriceLevels))
    End Sub

    Private Sub cmdCancelUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelUpdate.Click
        Me.Frame.Cancel()
    End Sub

    Private Sub SetPropertiesFromResources()
        ' For a concept named Grill with 2 levels, the title ends with "'Grill' concept currently
        ' has 2 levels."
        Me.Title = String.Format("Adjustment needs at least three price levels. '{0}' concept currently has {1} levels.", Me.Concept.Name, Me.Concept.PriceLevels.Count)

        cmdUpdatePriceLevels.Image = Images.concept_add_48x48
        cmdCancelUpdate.Image = Images.concept_shield_warn_48x48

    End Sub
End Class
