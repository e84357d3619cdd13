' Shows the deployment prerequisites as a panel of command buttons taken from the session list
' "DeploymentPrerequisites". Each button opens a nested AeroWizard that starts at the page held in
' the button's Tag. When that wizard ends with OK, the concept is copied back, saved according to
' the button's name and reloaded. The finished button, plus any "site.add" button whose need the
' concept now meets, is then removed from both the panel and the session list. ValidateForm fails
' while any button remains, and the page moves straight to its next page when there is no list or
' once the last button is gone.
Imports CyvoFen.MELVAVEL.Wizards.Resources.Concept
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Common

Public Class DeploymentSelectPrerequisite

    Private Sub DeploymentSelectPrerequisite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyClass.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub DeploymentSelectPrerequisite_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyClass.WizardPageEnter
        Me.Title = "Deployment Prerequisites"
        Dim i As Integer = 0
        Dim disable As Boolean = False
        If Me.Frame.WizardSession("DeploymentPrerequisites") IsNot Nothing Then

            ' RemoveHandler before AddHandler keeps ClickHandler attached only once when the page
            ' is entered again; otherwise one click would open the nested wizard twice.
            For Each cb As CommandButton In CType(Me.Frame.WizardSession("DeploymentPrerequisites"), List(Of CommandButton))
                RemoveHandler cb.Click, AddressOf ClickHandler
                AddHandler cb.Click, AddressOf ClickHandler
                flpPrereqs.Controls.Add(cb)
                flpPrereqs.Controls(i).Width = flpPrereqs.Width
                ' The disable flag is set only after the first button is placed. If that first
                ' button is "concept.add", every later button is added disabled, so with
                ' [concept.add, site.add] only concept.add can be clicked.
                If disable = True Then
                    flpPrereqs.Controls(i).Enabled = False
                End If
                If i = 0 Then
                    disable = (cb.Name = "concept.add")
                End If
                i += 1
            Next

            flpPrereqs.PerformLayout()
        Else
            Me.Frame.Go(Me.Frame.CurrentPage.NextPage)
        End If
    End Sub

    Private Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Using wiz As New AeroWizard
            wiz.Title = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptWizardTitle
            wiz.HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Images.TaskImage
            ' Unless the first prerequisite is creating the concept, the concept already exists
            ' and is handed to the nested wizard to work on.
            If CType(flpPrereqs.Controls(0), CommandButton).Name <> "concept.add" Then
                wiz.Frame.WizardSession("ConceptRef") = Me.Frame.WizardSession("ConceptRef")
            End If
            wiz.Frame.Go(CType(sender, CommandButton).Tag)
            If wiz.ShowDialog(Functions.ParentForm) = Windows.Forms.DialogResult.OK Then
                ' The concept is copied back before UpdateConcept and UpdateUI run, because both
                ' read it from this page's session.
                Me.Frame.WizardSession("ConceptRef") = wiz.Frame.WizardSession("ConceptRef")
                UpdateConcept(sender)
                UpdateUI(sender)
            End If
        End Using

        ' Removing the last button leaves nothing to resolve, so the wizard advances on its own.
        If Not flpPrereqs.Controls.Count > 0 Then
            Me.Frame.Go(Me.Frame.CurrentPage.NextPage)
        End If
    End Sub

    ''' <summary>
    ''' Blocks leaving the page while any prerequisite button is still shown.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim result As Boolean = MyBase.ValidateForm()

        lblDeploymentText.Visible = False

        If flpPrereqs.Controls.Count > 0 Then
            lblDeploymentText.Visible = True
            lblDeploymentText.Text = "* All prerequisites must be met prior to deployment."
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' Saves the concept or its sites depending on the button's lower-cased name, then reloads the
    ''' session concept with Load(True).
    ''' </summary>
    Private Sub UpdateConcept(ByVal CommandButton As CommandButton)
        Dim selectedConcept As Cyvofen.MELVAVEL.DataObjects.Concept = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")

        Select Case CommandButton.Name.ToLower
            Case "concept.add"
                selectedConcept.Save(True)
            Case "site.add"
                selectedConcept.Sites.Save(selectedConcept.ID, True)
        End Select

        selectedConcept = Nothing

        If Me.Frame.WizardSession("ConceptRef") IsNot Nothing Then
            Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Load(True)
        End If

    End Sub

    ''' <summary>
    ''' Buttons are collected first and removed afterwards, because removing controls while
    ''' enumerating flpPrereqs.Controls would break the loop. A site.add button is dropped once the
    ''' concept has at least one site, and every button is re-enabled, which undoes the disabling
    ''' done on entry.
    ''' </summary>
    Private Sub UpdateUI(ByVal CommandButton As CommandButton)
        Dim buttonsToRemove As New List(Of CommandButton)

        buttonsToRemove.Add(CommandButton)

        For Each uiButton As CommandButton In flpPrereqs.Controls
            If Not buttonsToRemove.Contains(uiButton) Then
                Select Case uiButton.Name.ToLower
                    Case "site.add"
                        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Sites.Count > 0 Then
                            buttonsToRemove.Add(uiButton)
                        End If
                End Select
            End If
            uiButton.Enabled = True
        Next

        For Each toRemoveButton As CommandButton In buttonsToRemove
            flpPrereqs.Controls.Remove(toRemoveButton)
            ' Also removing from the session list keeps resolved prerequisites from coming back
            ' when the page is entered again.
            CType(Me.Frame.WizardSession("DeploymentPrerequisites"), List(Of CommandButton)).Remove(toRemoveButton)
        Next
    End Sub

End Class
