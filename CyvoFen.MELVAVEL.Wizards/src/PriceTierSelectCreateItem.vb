' Asks whether to add a price tier before adding items. Yes opens a separate modal AeroWizard that
' starts at the group-selection page. That wizard has its own Frame and session, so the current
' concept is copied into it first. If it closes with OK, the concept's items are reloaded and this
' outer wizard moves on to item selection. No ends the outer wizard.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class PriceTierSelectCreateItem

#Region "Properties"
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
#End Region

#Region "Events"
    Private Sub PriceTierSelectCreateItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub PriceTierSelectCreateItem_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        ' The Using block disposes the nested wizard once its dialog has closed and the outcome
        ' has been handled.
        Using w As New AeroWizard
            With w
                .Title = "Add a Price Tier"
                .HeaderImage = Resources.PriceTiers.Images.sign_dollar_16
                ' The nested session starts without ConceptRef, so it is added before navigating;
                ' both wizards then share the same Concept object.
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.Go(GetType(PriceTierSelectGroupAction))
                ' On any result other than OK, nothing is reloaded and the outer wizard stays on
                ' this page.
                If .ShowDialog(ParentForm) = DialogResult.OK Then
                    Concept.LoadItems(False)
                    Frame.Go(GetType(ItemSelectAction))
                End If
            End With
        End Using
    End Sub

    Private Sub cmdNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        ' Finishing here ends the outer wizard without adding an item.
        Frame.Finish()
    End Sub
#End Region

#Region "Methods"
    Private Sub SetPropertiesFromResources()
        Title = "You must add a price tier before adding items, add now?"
        cmdYes.Image = Resources.PriceTiers.Images.price_add_48x48
        cmdYes.Text = "Yes, add a price tier now"
        cmdYes.Description = "You will be taken to the price tier wizard."
        cmdNo.Image = Resources.PriceTiers.Images.price_shield_warn_48x48
        cmdNo.Text = "No, I will add a price tier later"
        cmdNo.Description = "You will not be able to add an item at this point."
    End Sub
#End Region

End Class
