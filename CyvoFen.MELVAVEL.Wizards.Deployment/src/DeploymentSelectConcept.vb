' Lists every concept as a command button, ordered by name, and records the chosen one for the
' rest of the wizard. On each page entry the concept query is rebuilt, the previous buttons are
' disposed and removed, and one button per returned row is added to the flow panel with its filled
' concept object. Clicking a button stores that object under "ConceptRef" in the wizard session
' and moves on to the action page.
Imports TorreTo.Data.Authentication

<System.ComponentModel.ToolboxItem(False)> _
Public Class DeploymentSelectConcept
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private Sub DeploymentSelectConcept_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub DeploymentSelectConcept_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Select concept to deploy from"

        Dim query As TorreTo.Data.QueryBuilder = New Cyvofen.MELVAVEL.DataObjects.Concept().QueryBuilder
        query.OrderBy = "ConceptName"

        Dim sQuery As String = query.GetSelectQuery()

        ' Disposing and clearing first stops repeated visits to this page from stacking duplicate
        ' buttons.
        ModuleExtender.DisposeControls(flpConcepts)
        flpConcepts.Controls.Clear()

        If sQuery.Length > 0 Then
            Using oDataTable As DataTable = Security.Connection.ExecuteDataTable(sQuery)
                If oDataTable.Rows.Count > 0 Then
                    For Each oDataRow As DataRow In oDataTable.Rows
                        Dim concept As Cyvofen.MELVAVEL.DataObjects.Concept = New Cyvofen.MELVAVEL.DataObjects.Concept()
                        concept.Fill(oDataRow)

                        ModuleExtender.CreateCommandButton(concept.Name, concept.Description, concept,
                                              Resources.Concept.Images.concept_blue_right_48x48, AddressOf ConceptSelectHandler, flpConcepts)

                    Next
                End If
            End Using
        End If
    End Sub

    Private Sub ConceptSelectHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then
            ' The stored value is whatever the clicked control carries in its Tag, not the button
            ' itself.
            Me.Frame.WizardSession("ConceptRef") = CType(sender, Control).Tag
            Me.Frame.Go(GetType(DeploymentSelectAction))
        End If
    End Sub
End Class
