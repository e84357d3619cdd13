' Shows items from a DataTable in a details-view list and opens a modal item wizard when a row is
' double-clicked. SetData fills the rows and keeps each source DataRow in its row's Tag. The
' double-click handler reads ItemId from that row and passes it to LaunchWizard. LaunchWizard gets
' the concept service through the work item set by RootWorkItem, so that property must be set
' first. After the wizard ends with OK, the list is reloaded through SetData for the edited item's
' project and minor category.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Windows.Forms
Imports System.Data
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.SmartParts
Imports System.Collections.Generic
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Authentication
Imports TorreTo.Data
Imports CyvoFen.MELVAVEL.Wizards

<SmartPart()> _
Public Class ItemListViewForPriceTierGroup
    Inherits VistaListView

    ''' <summary>
    ''' Caption returned by Text instead of the control's own text; LaunchWizard changes it to name
    ''' the project after an edit.
    ''' </summary>
    Dim m_Text As String = "Item List"
    Dim m_InnerRootWorkItem As TorreTo.CompositeUI.WorkItem = Nothing

    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    Public Overrides Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property

    Public ReadOnly Property Icon() As System.Drawing.Image
        Get
            Return CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.PriceTier_24x24
        End Get
    End Property

    ''' <summary>
    ''' Must be assigned before LaunchWizard runs, because every concept-service lookup there goes
    ''' through this work item.
    ''' </summary>
    Public WriteOnly Property RootWorkItem() As TorreTo.CompositeUI.WorkItem
        Set(ByVal value As WorkItem)
            m_InnerRootWorkItem = value
        End Set
    End Property

    Private Sub InitializeComponents()
        With Me
            .View = View.Details
            .Dock = DockStyle.Fill
            .FullRowSelect = True
            .GridLines = True
            .Columns.Add("Name")
            .Columns.Add("Description")
            .Columns.Add("Number")
            .Columns.Add("Major")
            .Columns.Add("Minor")
            .Columns.Add("Project")
        End With
    End Sub

    ''' <summary>
    ''' Replaces every row. A null or empty table leaves the list empty, but the columns are still
    ''' resized below.
    ''' </summary>
    Public Sub SetData(ByVal dt As DataTable)
        Me.SuspendLayout()
        Me.Items.Clear()
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' The table must have these columns; each value becomes a subitem in the same
                ' order as the headers added in InitializeComponents.
                Dim lvi As ListViewItem = Me.Items.Add(dr.Item("Name").ToString)

                lvi.SubItems.Add(dr.Item("Description").ToString)
                lvi.SubItems.Add(dr.Item("Number"))
                lvi.SubItems.Add(dr.Item("Major"))
                lvi.SubItems.Add(dr.Item("Minor"))
                lvi.SubItems.Add(dr.Item("Project"))

                ' The DataRow is kept so the double-click handler can read ItemId from it.
                lvi.Tag = dr

                lvi = Nothing
            Next
        End If
        ' Width -1 sizes a column to its content and -2 sizes it to its header text. The result is
        ' then raised to at least 100, so a column sized to 60 becomes 100.
        For Each ch As ColumnHeader In Me.Columns
            If Me.Items.Count > 0 Then
                ch.Width = -1
            Else
                ch.Width = -2
            End If

            If ch.Width < 100 Then
                ch.Width = 100
            End If
        Next

        Me.ResumeLayout()
    End Sub

    Private Sub ItemListViewForPriceTierGroup_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' Acts only when exactly one row is selected.
        If Me.SelectedItems.Count = 1 Then
            ' Tag holds a DataRow, and indexing it by "ItemId" is resolved at run time, so the
            ' table must have an ItemId column holding a Guid.
            Me.LaunchWizard(GetType(ItemSelectModifyAction), Me.SelectedItems.Item(0).Tag("ItemId"))
        End If
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type, ByVal ItemId As Guid)
        Using wiz As New AeroWizard
            With wiz
                .Title = "Item"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.barcode_48
                ' The wizard opens in Modify mode with the current concept in its session.
                .Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.Modify
                .Frame.SetSession("ConceptRef", m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept)
                ' Guid.Empty skips loading, so no ItemRef is put in the session.
                If ItemId <> Guid.Empty Then
                    m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept.Items.Item(ItemId).Load(True)
                    .Frame.WizardSession.Item("ItemRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept.Items.Item(ItemId)
                End If
                .Frame.Go(StartPage)
                If .ShowDialog(Me) = DialogResult.OK Then
                    m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept = m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept
                    ' Refills the list from the project and minor category of the ItemRef the
                    ' wizard left in its session.
                    SetData(m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept.GetItemTable(.Frame.GetSession(Of Item)("ItemRef").Project.ID.ToString, .Frame.GetSession(Of Item)("ItemRef").MinorCategoryID.ToString))
                    Me.Text = String.Format("Item List - Project '{0}'", .Frame.GetSession(Of Item)("ItemRef").Project.Name)

                    ' The report runs only when the wizard set ShowItemReport to true.
                    If .Frame.GetSession(Of Boolean)("ShowItemReport") Then
                        m_InnerRootWorkItem.RootWorkItem.Commands("Reports.Run").Execute("Concept Item Report", String.Format("ConceptName={0}", m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept.Name))
                    End If

                End If
            End With
        End Using
    End Sub

End Class
