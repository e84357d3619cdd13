' Receives a concept service through dependency injection and uses its current concept to show
' data in a modal grid window. DoTest shows the button table, then points the same grid at an item
' table and shows the form again, so the service must be set before DoTest runs.
Imports DevComponents.DotNetBar
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.CompositeUI
Imports TorreTo.Shell
Imports TorreTo.Shell.Common

''' <summary>
''' TestTool WorkItem.
''' </summary>
Public Class TestWorkItem
    Inherits WorkItem

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Set only through the injected property below; DoTest reads it without a null check.
    ''' </summary>
    Private WithEvents m_CurrentConceptService As ConceptService = Nothing

    <ServiceDependency()> _
    Public WriteOnly Property CurrentConceptService() As ConceptService
        Set(ByVal value As ConceptService)
            m_CurrentConceptService = value
        End Set
    End Property

    Protected Overrides Sub OnRunStarted()
        MyBase.OnRunStarted()
        ExtendTaskList()
    End Sub

    Private Sub ExtendTaskList()
    End Sub

    Private Sub DoTest(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)
        Dim dt As DataTable = m_CurrentConceptService.CurrentConcept.GetButtonTable("", Global.Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.All)
        Dim f As New Form
        f.Text = "Test Form"
        ' The cast fails unless the shell's parent form is an Office2007Form.
        f.Icon = CType(Common.Functions.ParentForm, Office2007Form).Icon
        f.StartPosition = FormStartPosition.CenterScreen
        f.Size = New Size(800, 600)
        f.Controls.Add(New DataGrid)
        f.Controls(0).Dock = DockStyle.Fill
        CType(f.Controls(0), DataGrid).DataSource = dt
        f.ShowDialog()
        dt = m_CurrentConceptService.CurrentConcept.GetItemTable("", "433E2098-3899-4A47-9CEF-F89ABFECD9F3")
        CType(f.Controls(0), DataGrid).DataSource = dt
        f.ShowDialog()
        ' Needed because a form shown with ShowDialog is not disposed when it is closed.
        f.Dispose()
    End Sub

End Class
