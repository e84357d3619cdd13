' The last wizard page, which saves or cancels item tag changes on the Concept from the session.
' On entry it sets the header from the "AssignItemTagsOnly" flag, which is set by
' ItemTagModifyAction's assign button. The save button uses the same flag to call either
' SaveItemTagItems or SaveItemTagTypes, then finishes the wizard.
Imports CyvoFen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemTagSaveExit

    Private ReadOnly Property Concept As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#Region " Events "

    Private Sub ItemTagSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemTagSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Me.Title = "Setup is complete, save changes?"
        ' The same flag test in cmdSave_Click picks the save call, so the header always matches
        ' what gets saved.
        If Me.Frame.WizardSession("AssignItemTagsOnly") = True Then
            Me.HeaderTitle = "Saving ItemTag Assignments"
        Else
            Me.HeaderTitle = "Saving ItemTags"
        End If

        Me.cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_apply_48x48
        Me.cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_delete_48x48

    End Sub

#End Region

#Region " Methods "

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Me.Frame.WizardSession("AssignItemTagsOnly") = True Then
            Concept.SaveItemTagItems()
        Else
            Concept.SaveItemTagTypes()
        End If
        ' Pending window messages are processed after the save and before Finish closes the
        ' wizard.
        System.Windows.Forms.Application.DoEvents()
        Me.Frame.Finish()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' There is no save call on this path, so changes held on the Concept are not persisted
        ' here.
        Me.Frame.Cancel()

    End Sub

#End Region

End Class
