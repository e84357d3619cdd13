' Offers the first step of a wizard for making a new modifier group: build a blank one or copy an
' existing one. On load it reads the concept stored in the wizard session under "ConceptRef" and
' fetches its modifier groups. Each choice writes "WizardMode" into the shared session before
' moving the frame to the next page. That later page reads the stored mode, and for a blank group
' also reads "ModifierGroupRef".
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ModifierGroupSelectCreateAction

#Region "User Interface"

    ''' <summary>
    ''' Read from the frame's session on every access rather than cached, so it always reflects the
    ''' current "ConceptRef" entry.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private Sub ModifierGroupSelectCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' The session must already hold "ConceptRef" when this page loads, or loading stops with
        ' this exception.
        If Concept Is Nothing Then
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If
        If Concept IsNot Nothing Then
            Concept.LoadModifierGroups(False)
            ' With zero modifier groups there is nothing to copy, so only the blank option stays
            ' clickable.
            If Concept.ModifierGroups.Count = 0 Then
                cmdCopyFromExisting.Enabled = False
            Else
                cmdCopyFromExisting.Enabled = True
            End If
        End If
    End Sub

    Private Sub ModifierGroupSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Texts, images and help are reapplied on each page entry, so the shared help dialog shows
        ' this page's help again.
        SetPropertiesFromResource()
    End Sub

    Private Sub cmdCreateBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateBlank.Click
        ' The new group is created and stored before navigating, so the naming page has an object
        ' to edit.
        Me.Frame.WizardSession("ModifierGroupRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateModifierGroup
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        Me.Frame.Go(GetType(ModifierGroupEnterName))
    End Sub

    Private Sub cmdCopyFromExisting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click
        ' No group is created on this path; the selection page that follows chooses the source.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        Me.Frame.Go(GetType(ModifierGroupSelectModifierGroup))
    End Sub

    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub SetPropertiesFromResource()
        ' Language resources
        Me.Title = "How would you like to create your new modifier group?"
        cmdCreateBlank.Text = "Create a blank modifier group, I want to build it from scratch"
        cmdCreateBlank.Description = "Name and describe the modifier group.<br>Set up all modifier group settings."
        cmdCopyFromExisting.Text = "Copy from an existing modifier group and let me modify it"
        cmdCopyFromExisting.Description = "Select an existing modifier group and create a copy.<br>Make necessary changes to the new modifier group and save it."

        ' Images
        cmdCreateBlank.Image = Resources.ModifierGroup.Images.Modifier_Green_Add_48x48
        cmdCopyFromExisting.Image = Resources.ModifierGroup.Images.Modifier_Search_48x48

        ' Help
        Me.Frame.HelpDialog.Title = linkWhatShouldIDo.Text
        Me.Frame.HelpDialog.HelpText = Resources.ModifierGroup.Text.ModifierGroupSelectCreateAction_HelpText
    End Sub

#End Region

End Class
