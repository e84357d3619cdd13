' Shows coupon rows from a DataTable in a detail list and opens a coupon wizard when a row is
' double-clicked. SetData rebuilds the rows and keeps each DataRow on its item. The double-click
' handler reads that row's coupon ID, and LaunchWizard loads the coupon from the ConceptService's
' current concept into the wizard session. After an OK result the list reloads for the coupon's
' project. RootWorkItem must be set before any launch.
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

<SmartPart()> Public Class CouponListView
	Inherits VistaListView

#Region "Private Variables"

	Private m_Text As String = "Coupon List"
	''' <summary>
	''' Set only through RootWorkItem and Nothing until then; LaunchWizard dereferences it without a
	''' check.
	''' </summary>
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
	''' <summary>
	''' Reads and writes only m_Text, so the caption is held here rather than passed to the base
	''' control.
	''' </summary>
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
			Return Resources.Coupon.Images.coupon_24x24
		End Get
	End Property
	Public WriteOnly Property RootWorkItem() As WorkItem
		Set(ByVal value As WorkItem)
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
		Me.Columns.Add("Item")
		Me.Columns.Add("Description")
		Me.Columns.Add("Type")
		Me.Columns.Add("Project")
		Me.Columns.Add("Start Date")
		Me.Columns.Add("End Date")
	End Sub

#End Region

#Region "Public Methods"

	''' <summary>
	''' Clears and refills the list; Nothing or a table with zero rows leaves it empty with
	''' header-sized columns.
	''' </summary>
	Public Sub SetData(ByVal dt As DataTable)

		Me.SuspendLayout()

		'Clean up any old Items that have already been added
		Me.Items.Clear()

		If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

			For Each dr As DataRow In dt.Rows

				' Note: Choose a Field for the main entry point to the listview
				Dim i As ListViewItem = Me.Items.Add(dr("Name").ToString)
				' Values other than Name and Description go in as Object and are converted by late
				' binding.
				i.SubItems.Add(dr("Item"))
				i.SubItems.Add(dr("Description").ToString)
				i.SubItems.Add(dr("Type"))
				i.SubItems.Add(dr("Project"))
				i.SubItems.Add(dr("StartDate"))
				i.SubItems.Add(dr("EndDate"))

				' The row is kept so the double-click handler can read its CouponId column.
				i.Tag = dr

			Next

		End If

		' Width -1 fits a column to its contents and -2 to its header; any result below 100 is
		' raised, so a 60-pixel column ends at 100.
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
	Private Sub CouponListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick

		' Acts only when exactly one row is selected, reading CouponId late-bound from the DataRow
		' in Tag.
		If Me.SelectedItems.Count = 1 Then
			LaunchWizard(GetType(CouponSelectManageAction), _
						 Resources.Coupon.Images.coupon_24x24, _
					 CType(Me.SelectedItems(0).Tag("CouponId"), Guid))
		End If

	End Sub
#End Region

#Region "Wizard Launch Methods"
	Friend Sub LaunchWizard(ByVal StartPage As Type, ByVal HeaderImage As Image, ByVal CouponId As Guid)

		' Using disposes the modal wizard once ShowDialog returns.
		Using Wizard As New AeroWizard

			With Wizard
				.Title = "Coupon"
				If HeaderImage IsNot Nothing Then
					.HeaderImage = HeaderImage
				Else
					.HeaderImage = Resources.Coupon.Images.coupon_24x24
				End If

				' Manage mode is set only for the select-manage start page.
				If StartPage Is GetType(CouponSelectManageAction) Then
					.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.Manage
				End If

				' An empty Guid skips the load, leaving CouponRef, ButtonRef and
				' ButtonPropertiesRef unset.
				If CouponId <> Guid.Empty Then
					' Add the Coupon to the wizard Session
					m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Coupons(CouponId).Load(True)
					.Frame.WizardSession("CouponRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Coupons(CouponId)
					' Update Property bag items
					.Frame.WizardSession("ButtonRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Coupons(CouponId).Button
					.Frame.WizardSession("ButtonPropertiesRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Coupons(CouponId).Button.Properties
				End If
				' Set the Concept Object as a Session Variable
				If m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing Then
					' ConceptRef and the jump to StartPage happen only when a current concept
					' exists.
					.Frame.SetSession(Of Concept)("ConceptRef", m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept)
					.Frame.Go(StartPage)
				End If
				If Wizard.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
					m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept
					' Needs CouponRef in the session after OK; the list is refilled with the
					' coupon table for that coupon's project ID, and the caption takes the project
					' name.
					Me.SetData(m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.GetCouponTable(.Frame.GetSession(Of Coupon)("CouponRef").Project.ID.ToString))
					Me.Text = String.Format("Coupon List - Project '{0}'", .Frame.GetSession(Of Coupon)("CouponRef").Project.Name)
				End If
			End With

		End Using

	End Sub

#End Region

End Class
