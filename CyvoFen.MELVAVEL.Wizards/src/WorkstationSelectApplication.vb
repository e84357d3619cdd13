Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Diagnostics
Imports TorreTo.Shared
Imports System.ComponentModel

Partial Public Class WorkstationSelectApplication

#Region " Images "

    ''' <summary>
    ''' Each bitmap is created once per page and shared by every row that shows it.
    ''' </summary>
    Private m_secure_green_16x16 As New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Resources.Shields.secure_yellow_16x16)

#End Region

#Region " Private Properties "

    Private Property WorkstationRef() As Workstation
        Get
            Return Me.Frame.GetSession(Of Workstation)("WorkstationRef")
        End Get
        Set(ByVal value As Workstation)
            Me.Frame.WizardSession("WorkstationRef") = value
        End Set
    End Property

    Private Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Me.Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' gets site where the workstation exists
    ''' it is needed for the search when a user wants to enable a new application for the workstation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property SiteRef() As Cyvofen.MELVAVEL.DataObjects.Site
        Get
            Return Me.Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property

    Private Property ApplicationRef() As Application
        Get
            Return Me.Frame.GetSession(Of Application)("ApplicationRef")
        End Get
        Set(ByVal value As Application)
            Me.Frame.WizardSession("ApplicationRef") = value
        End Set
    End Property

    Private Property WizardMode() As Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property

#End Region

#Region " Eventhandlers "

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub Form_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        'set text in controls from resource file
        Me.SetControlPropertiesFromResource()

        'if wizard is in "copy mode," don't let the page offer an add link
        Me.cmdAdd.Visible = (Me.WizardMode <> Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode.WizardCopy)

        'Load all global applications - before we start adding links to the global applications, we have to load them for the concept
        'no link will exist beyond the concept - therefore, there is no point in wasting CPU cycles and/or database round trips
        Me.LoadData()

        'default the sort preference to the application name
        'changing sort preferences on page makes this setting user-configurable and allows user to re-sort the grid
        Me.dgvSearchResults.Sort(dgvSearchResults.Columns("ApplicationName"), ComponentModel.ListSortDirection.Ascending)

        'now filter data based on search criteria
        Me.ApplyFilter()
    End Sub

    Private Sub Form_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        Dim DR As DataRow
        With Me.WorkstationRef
            'start fresh
            .Applications.Clear(True)
            ' Rows are read from the underlying table rather than the view, so ticked applications
            ' hidden by the current search filter are still saved.
            For Each DR In DirectCast(dgvSearchResults.DataSource, DataView).Table.Rows
                If DR.Item("AssociateApplication") = True Then
                    ' ApplicationId is an untyped string column, so it is parsed back to a Guid to
                    ' look up the concept's application object.
                    .Applications.Add(Concept.Applications(New Guid(DR.Item("ApplicationId").ToString)))
                End If
            Next
        End With
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        Me.ApplyFilter()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim strNewApplicationName As String = String.Empty
        ' Current ticks are stored on the workstation first, so the rebuilt grid shows them again.
        Me.Form_WizardPageLeave(Me, Nothing)
        'open an application wizard to allow the user to add an application
        ' setup the init options for the wizard
        Using objWizard As New TorreTo.Shell.Wizard.AeroWizard
            With objWizard
                .Title = "Add an application"
                .HeaderImage = Resources.PNG_eVista_48x48.web_computer_48x48
                ' These session keys must match the ones the properties above read, because the
                ' sub-wizard's pages read the same names.
                .Frame.WizardSession.Add("WorkstationRef", Me.WorkstationRef)
                .Frame.WizardSession.Add("SiteRef", Me.SiteRef)
                .Frame.WizardSession.Add("ConceptRef", Me.Concept)
                .Frame.WizardSession.Add("WizardMode", Me.WizardMode)
                ' The parent's mode is added first and then overwritten, so the sub-wizard always
                ' starts in add mode whatever mode this wizard is in.
                .Frame.WizardSession("WizardMode") = Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode.WizardAdd

                ' sets the wizard to start on the add/edit page
                .Frame.Go(GetType(ApplicationEnterName))

                ' display the wizard
                If .ShowDialog(Me.ParentForm) = DialogResult.OK Then
                    strNewApplicationName = .Frame.GetSession(Of Application)("ApplicationRef").Name
                    With Me.WorkstationRef
                        WizardUtilities.ReloadKeepingSort(Me.dgvSearchResults, AddressOf Me.LoadData)
                        Me.ApplyFilter()
                    End With
                End If
            End With
        End Using

    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        If e.RowIndex >= 0 Then
            Dim row As DataGridViewRow = dgvSearchResults.Rows(e.RowIndex)
            ' The double-clicked row's hidden ApplicationId picks the concept's application, which
            ' is passed to the sub-wizard as the one to manage.
            Me.ApplicationRef = Me.Concept.Applications(New Guid(row.Cells("ApplicationId").Value.ToString))

            Dim strEditedApplicationName As String = String.Empty
            ' Current ticks are stored on the workstation first, so the rebuilt grid shows them again.
            Me.Form_WizardPageLeave(Me, Nothing)
            ' open an application wizard to allow the user to manage the application 
            Using objWizard As New TorreTo.Shell.Wizard.AeroWizard
                With objWizard
                    .Title = "Managing an application"
                    .HeaderImage = Resources.PNG_eVista_48x48.web_computer_48x48
                    .Frame.WizardSession.Add("ApplicationRef", Me.ApplicationRef)
                    .Frame.WizardSession.Add("WorkstationRef", Me.WorkstationRef)
                    .Frame.WizardSession.Add("SiteRef", Me.SiteRef)
                    .Frame.WizardSession.Add("ConceptRef", Me.Concept)
                    .Frame.WizardSession.Add("WizardMode", Me.WizardMode)
                    ' The sub-wizard always runs in modify mode here, regardless of this wizard's
                    ' own mode.
                    .Frame.WizardSession("WizardMode") = Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode.WizardModify

                    ' sets the wizard to start on the name page
                    .Frame.Go(GetType(ApplicationEnterName))

                    ' display the wizard
                    If .ShowDialog(Me.ParentForm) = DialogResult.OK Then
                        strEditedApplicationName = .Frame.GetSession(Of Application)("ApplicationRef").Name

                        With .Frame.GetSession(Of Application)("ApplicationRef")
                            ' The edited values are copied onto the workstation's entry with the
                            ' same ID, when it holds one, so it matches what the sub-wizard saved.
                            If Me.WorkstationRef.Applications.Contains(.ID) Then
                                Me.WorkstationRef.Applications(.ID).Name = .Name
                                Me.WorkstationRef.Applications(.ID).Description = .Description
                                Me.WorkstationRef.Applications(.ID).CreatedDate = .CreatedDate
                                Me.WorkstationRef.Applications(.ID).ModifiedDate = .ModifiedDate
                            End If
                            ' The grid is rebuilt from the reloaded concept, so ticks come again
                            ' from the workstation's current list.
                            WizardUtilities.ReloadKeepingSort(Me.dgvSearchResults, AddressOf Me.LoadData)
                            Me.ApplyFilter()
                        End With
                    End If
                End With
            End Using
        End If
    End Sub

#End Region

#Region " Private Methods "

    Private Sub LoadData()
        ' Create the view
        Dim dtWorkView As New DataTable
        ' Define the column structure
        dtWorkView.Columns.Add("GroupEnabledImage", GetType(Bitmap))
        dtWorkView.Columns.Add("ApplicationName")
        dtWorkView.Columns.Add("ApplicationId")
        dtWorkView.Columns.Add("ApplicationDescription")
        dtWorkView.Columns.Add("DateCreated")
        dtWorkView.Columns.Add("CreatedYear")
        dtWorkView.Columns.Add("CreatedMonth")
        dtWorkView.Columns.Add("DateModified")
        dtWorkView.Columns.Add("ModifiedYear")
        dtWorkView.Columns.Add("ModifiedMonth")
        dtWorkView.Columns.Add("Enabled")
        dtWorkView.Columns.Add("AssociateApplication", GetType(Boolean))

        'Reload concept with all applications
        Concept.LoadApplications(False)

        Dim img As Image = Nothing
        ' The designer makes the grid read-only; it is opened here so the Member checkbox can be
        ' ticked, and every other column is locked again one by one below.
        Me.dgvSearchResults.ReadOnly = False
        'now that we have all the links and blackouts loaded at the level of the concept
        'iterate the global list of applications
        For Each objApplication As Application In Concept.Applications
            'Determine the enabled image to use in the grid
            If objApplication.Disabled Then
                img = m_secure_yellow_16x16
            Else
                img = m_secure_green_16x16
            End If

            'create a new row in the data table to bind to the data grid view
            dtWorkView.Rows.Add(img, _
                objApplication.Name, _
                objApplication.ID, _
                objApplication.Description, _
                objApplication.CreatedDate.ToShortDateString(), _
                objApplication.CreatedDate.Year, _
                objApplication.CreatedDate.Month, _
                objApplication.ModifiedDate.ToShortDateString(), _
                objApplication.ModifiedDate.Year, _
                objApplication.ModifiedDate.Month, _
                Not objApplication.Disabled, _
                WorkstationRef.Applications.Contains(objApplication.ID))
        Next

        'Create a new data view
        Dim dataView As New DataView(dtWorkView)

        'Finally, set the datagrid to the dataview
        Me.dgvSearchResults.DataSource = dataView
        With Me.dgvSearchResults
            .Columns("GroupEnabledImage").HeaderText = String.Empty
            .Columns("GroupEnabledImage").ReadOnly = True
            ' 18 pixels fits the 16x16 shield with a small margin.
            .Columns("GroupEnabledImage").Width = 18

            .Columns("ApplicationName").HeaderText = "Name"
            .Columns("ApplicationName").ReadOnly = True
            .Columns("ApplicationName").Width = 200

            .Columns("ApplicationId").Visible = False

            .Columns("ApplicationDescription").HeaderText = "Description"
            .Columns("ApplicationDescription").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            .Columns("ApplicationDescription").ReadOnly = True

            .Columns("DateCreated").HeaderText = "Created"
            .Columns("DateCreated").ReadOnly = True

            .Columns("DateModified").HeaderText = "Modified"
            .Columns("DateModified").ReadOnly = True

            .Columns("CreatedYear").Visible = False
            .Columns("CreatedMonth").Visible = False
            .Columns("ModifiedYear").Visible = False
            .Columns("ModifiedMonth").Visible = False

            .Columns("Enabled").ReadOnly = True
            ' Enabled stays hidden because the shield icon already shows it: yellow means
            ' disabled, green means enabled.
            .Columns("Enabled").Visible = False

            .Columns("AssociateApplication").HeaderText = "Member"
            .Columns("AssociateApplication").Visible = True
            ' Automatic sorting lets the user group members together by clicking the Member
            ' header.
            .Columns("AssociateApplication").SortMode = DataGridViewColumnSortMode.Automatic
        End With
    End Sub

    Private Sub ApplyFilter()
        ' The search text is escaped before it goes inside the quoted LIKE pattern, and the same
        ' text is matched against name or description; empty text gives '%%', which matches every
        ' row.
        ApplyFilter(String.Format("(ApplicationName LIKE '%{0}%' OR ApplicationDescription LIKE '%{0}%')", StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text)))
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        ' TextChanged can fire before LoadData has bound a view, so a missing data source is
        ' skipped.
        If Me.dgvSearchResults.DataSource IsNot Nothing Then
            ' An invalid filter expression is swallowed here, so the grid keeps its previous rows
            ' instead of raising an error while the user types.
            Try
                CType(Me.dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub SetControlPropertiesFromResource()

        Me.lblHeaderText.Text = "Search by application name or description"
        Me.Title = "Enable one or more applications for this workstation"

        ' The mode is read straight from the session, the same value the WizardMode property
        ' returns.
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode)("WizardMode") = Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.WorkstationRef.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.WorkstationRef.Name)
        End If

        'finally set the control default attributes
        Me.NextPage = GetType(WorkstationSaveExit)
        Me.cmdAdd.Description = "Add a new application to global application list."
        Me.cmdAdd.Image = Resources.PNG_eVista_48x48.web_computer_48x48
    End Sub

#End Region

    Private Sub WorkstationSelectApplication_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
