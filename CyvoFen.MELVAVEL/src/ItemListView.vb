' Shows item rows from a DataTable in a detail list and opens an item wizard in Manage mode when a
' row is double-clicked. SetData rebuilds the rows and keeps each DataRow on its item. The
' double-click handler passes that row's ItemId to LaunchWizard, which loads the item from the
' ConceptService's current concept into the wizard session. On OK the list reloads for the item's
' project and minor category, and a report may run. RootWorkItem must be set first.
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ServiceModel

Imports Cyvofen.MELVAVEL.DataObjects

Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.CompositeUI.SmartParts
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.Resources

<SmartPart()> Public Class ItemListView
	Inherits VistaListView

#Region "Private Variables"

	Private m_Text As String = "Item List"
	Private m_InnerRootWorkItem As WorkItem = Nothing

#End Region

#Region "Constructors"

	''' <summary>
	''' Default constructor
	''' </summary>
	''' <remarks></remarks>
	Public Sub New()
		Me.InitializeComponents()
	End Sub

#End Region

#Region "Public Properties"
	Public Overrides Property Text() As String
		Get
			Return m_Text
		End Get
		Set(ByVal value As String)
			m_Text = value
		End Set
	End Property
	Public ReadOnly Property Icon() As Image
		Get
			Return Resources.Items.Images.barcode_24
		End Get
	End Property
	Public WriteOnly Property RootWorkItem() As WorkItem
		Set(ByVal value As WorkItem)
			' LaunchWizard dereferences this without a check.
			m_InnerRootWorkItem = value
		End Set
	End Property
#End Region

#Region "Component Methods"

	Private Sub InitializeComponents()
		Me.View = View.Details

		Me.Dock = DockStyle.Fill

		Me.FullRowSelect = True
		Me.GridLines = True

		'Add the columns
		Me.Columns.Add("Name")
		Me.Columns.Add("Description")
		Me.Columns.Add("Number")
		Me.Columns.Add("Major")
		Me.Columns.Add("Minor")
		Me.Columns.Add("Project")

	End Sub

#End Region

#Region "Methods"

	''' <summary>
	''' Nothing or zero rows leaves the list empty with header-sized columns.
	''' </summary>
	Public Sub SetData(ByVal dt As DataTable)

		Me.SuspendLayout()

		'Clean up any old Items that have already been added
		Me.Items.Clear()

		If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

			For Each dr As DataRow In dt.Rows

				' Note: Choose a Field for the main entry point to the listview
				Dim i As ListViewItem = Me.Items.Add(dr("Name").ToString)
				i.SubItems.Add(dr("Description").ToString)
				i.SubItems.Add(dr("Number"))
				i.SubItems.Add(dr("Major"))
				i.SubItems.Add(dr("Minor"))
				i.SubItems.Add(dr("Project"))

				' Kept so the double-click handler can read the row's ItemId column.
				i.Tag = dr

			Next

		End If

		' -1 fits contents and -2 fits the header; any width under 100 is raised to 100.
		For Each objColumnHeader As ColumnHeader In Me.Columns
			If Me.Items.Count > 0 Then
				objColumnHeader.Width = -1
			Else
				' If the column is empty then set it to the size of the header
				objColumnHeader.Width = -2
			End If
			If objColumnHeader.Width < 100 Then
				objColumnHeader.Width = 100
			End If
		Next

		Me.ResumeLayout()

	End Sub

#End Region

#Region "Private Methods"
	Private Sub ItemListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick

		' Acts only when exactly one row is selected; ItemId is read late-bound from the DataRow
		' in Tag.
		If Me.SelectedItems.Count = 1 Then
			LaunchWizard(GetType(ItemSelectModifyAction), _
					 CType(Me.SelectedItems(0).Tag("ItemId"), Guid))
		End If

	End Sub

#End Region

#Region "Wizard Launch Methods"
	Friend Sub LaunchWizard(ByVal StartPage As Type, ByVal ItemId As Guid)

		' Using disposes the modal wizard once ShowDialog returns.
		Using Wizard As New AeroWizard

			With Wizard
				.Title = "Item"
				' The header uses barcode_48, while Icon returns barcode_24.
				.HeaderImage = Resources.Items.Images.barcode_48

				' Unlike the coupon list, mode is set to Manage for every start page.
				.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.Manage

				'----------------- Copy Concept Reference ----------------
				.Frame.SetSession(Of Concept)("ConceptRef", m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept)

				' An empty Guid leaves ItemRef unset.
				If ItemId <> Guid.Empty Then
					' Add the Item to the wizard Session
					m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Items(ItemId).Load(True)
					.Frame.WizardSession("ItemRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Items(ItemId)
				End If

				' Go always runs here, since ConceptRef is set unconditionally above.
				.Frame.Go(StartPage)

				If Wizard.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
					m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept
					' Requires ItemRef in the session after OK; reloads using its project ID and
					' minor category ID as strings.
					Me.SetData(m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.GetItemTable(.Frame.GetSession(Of Item)("ItemRef").Project.ID.ToString, _
						.Frame.GetSession(Of Item)("ItemRef").MinorCategoryID.ToString))
					Me.Text = String.Format("Item List - Project '{0}'", .Frame.GetSession(Of Item)("ItemRef").Project.Name)

					' When the wizard leaves ShowItemReport true, the root's Reports.Run command
					' runs the Concept Item Report with the concept name as its ConceptName
					' parameter.
					If .Frame.GetSession(Of Boolean)("ShowItemReport") Then
						m_InnerRootWorkItem.RootWorkItem.Commands("Reports.Run").Execute("Concept Item Report", String.Format("ConceptName={0}", _
							m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Name))
					End If
				End If
			End With

		End Using

	End Sub

#End Region
End Class
