' Wizard page where the user picks which project of the importer's concept the imported items
' join. On entry it refills the combo from the concept carried by the "Importer" ItemImport in the
' wizard session, then preselects the importer's current project or else the first one. On leaving
' it validates and writes the choice back to that importer; the next page is
' ImportSelectInputFile.
#Region " default imports "
Imports CyvoFen.MELVAVEL.DataObjects
Imports System.Text
#End Region

''' <summary>
''' Allows user to pick the project to which the content 
''' will be imported
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ImportSelectProject
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub ImportSelectProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill

        Me.NextPage = GetType(ImportSelectInputFile)
        Me.MustValidateForm = True
    End Sub

    Private Sub ImportSelectProject_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Select the project that these items will join"

        ' This local reads the concept from the importer in the session and hides the Concept
        ' property, which reads the "ConceptRef" session entry instead.
        Dim Concept As Concept = CType(Frame.WizardSession.Item("Importer"), ItemImport).Concept

        ' Cleared first because the page can be entered again, and refilling without clearing
        ' would list each project twice.
        cmbProjects.Items.Clear()
        For Each Project As Project In Concept.Projects
            cmbProjects.Items.Add(Project)
        Next

        Concept = Nothing

        ' A first visit has no stored project, so index 0 is chosen; returning to the page
        ' restores the earlier choice.
        If (cmbProjects.Items.Count > 0 AndAlso CType(Frame.WizardSession.Item("Importer"), ItemImport).Project Is Nothing) Then
            cmbProjects.SelectedIndex = 0
        ElseIf (cmbProjects.Items.Count > 0) Then
            cmbProjects.SelectedItem = CType(Frame.WizardSession.Item("Importer"), ItemImport).Project
        End If
    End Sub

    Private Sub ImportSelectProject_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' When nothing is selected, the importer keeps its previous project and the error label
        ' stays visible.
        If ValidateForm() Then
            CType(Frame.WizardSession.Item("Importer"), ItemImport).Project = CType(cmbProjects.SelectedItem, Project)
        End If
    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged
        If cmbProjects.SelectedIndex >= 0 Then
            lblProjectDescription.Text = CType(cmbProjects.SelectedItem, Project).Description
        Else
            lblProjectDescription.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Deloper wants/needs to supply the logic to validate the development of a screen in a wizard
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function ValidateForm() As Boolean
        Dim Valid As Boolean = True
        Dim ErrorMessage As New StringBuilder

        If (cmbProjects.SelectedIndex = -1) Then
            ErrorMessage.AppendLine("* You must select a project")
            Valid = False
            cmbProjects.Focus()
        End If

        Me.lblErrorMessage.Text = ErrorMessage.ToString
        Me.lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return Valid
    End Function
End Class
