' Opens the import by making sure the session holds an ItemImport under "Importer", then lists
' every concept from the database, sorted by name, as a command button. Clicking a button stores
' that concept on the importer and moves to ImportSelectProject.
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class ImportSelectConcept

    Private Sub ImportSelectConcept_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ImportSelectConcept_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The importer is created only when absent, so coming back to this page keeps the existing
        ' importer and its earlier choices.
        If Me.Frame.WizardSession("Importer") Is Nothing Then
            Me.Frame.WizardSession("Importer") = New ItemImport()
        End If
        Me.Title = "Select Concept To Import Items To"

        'Add all the concepts
        Dim importConcept As New Cyvofen.MELVAVEL.DataObjects.Concept
        Dim qb As TorreTo.Data.QueryBuilder = importConcept.QueryBuilder
        qb.OrderBy = "ConceptName"
        Dim sql As String = qb.GetSelectQuery()
        ' Controls.Clear does not dispose removed controls, so the old buttons are disposed first,
        ' preventing them from piling up on re-entry.
        ModuleExtender.DisposeControls(Me.flpConcepts)
        Me.flpConcepts.Controls.Clear()
        ' An empty query skips the database call and leaves the panel without buttons.
        If sql.Length > 0 Then
            Using dt As DataTable = TorreTo.Data.Authentication.Security.Connection.ExecuteDataTable(sql)
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        importConcept = New Cyvofen.MELVAVEL.DataObjects.Concept
                        importConcept.Fill(dr)
                        ' ConceptSelectHandler reads the clicked control's Tag as a Concept, so
                        ' the button must carry this object in its Tag.
                        ModuleExtender.CreateCommandButton(importConcept.Name, importConcept.Description, importConcept, Resources.Concept.Images.concept_blue_right_48x48, AddressOf Me.ConceptSelectHandler, Me.flpConcepts)
                    Next
                End If
            End Using
        End If
    End Sub

    Private Sub ConceptSelectHandler(ByVal sender As Object, ByVal e As EventArgs)
        If Not sender Is Nothing Then
            ' DirectCast throws if the Tag holds anything other than a Concept.
            DirectCast(Me.Frame.WizardSession("Importer"), ItemImport).Concept = DirectCast(DirectCast(sender, Control).Tag, Cyvofen.MELVAVEL.DataObjects.Concept)
            Me.Frame.Go(GetType(ImportSelectProject))
        End If
    End Sub

End Class
