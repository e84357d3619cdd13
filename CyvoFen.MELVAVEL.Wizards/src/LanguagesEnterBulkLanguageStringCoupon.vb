Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Localization
Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.ExceptionSupport
Imports TorreTo.Data.DataAccess

#Region "Option Statements"
#End Region

#Region "Imports Statements"
#End Region

#Region "Partial Class - LanguagesEnterBulkLanguageStringCoupon"
''' <summary>
''' Bulk entry page for coupon names. Only item names and the save page can follow it.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Public Class LanguagesEnterBulkLanguageStringCoupon
    Inherits LanguagesEnterBulkLanguageString

#Region "Event Handlers"
#End Region

#Region "Shared Methods"
#End Region

#Region "Methods - Public"
#End Region

#Region "Methods - Protected"

    Protected Overrides Sub SetPropertiesFromResources()
        MyBase.SetPropertiesFromResources()

        Title = "Assign a new coupon name for each language"
        lblSearch.Text = Resources.Languages.Text.LanguagesEnterBulkLanguages_lblSearchCoupon
    End Sub


    Protected Overrides Sub LoadData()
        Dim dt As New DataTable
        Dim CurrentCoupon As Coupon
        Dim KeyString As Object
        Dim CurrentLanguageString As CyvoFen.MELVAVEL.DataObjects.LanguageString

        ' If there is already a datasource assigned to the datagridview to, get rid of it
        If Not dgvSearchResults.DataSource Is Nothing Then
            ' The old view is disposed because the table is rebuilt each time the page is entered.
            DirectCast(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        ' Create the columns for a dataview that will be used as the datasource for the datagridview.
        With dt.Columns
            .Add("ObjectId", GetType(Guid))
            .Add("ObjectName")
            .Add("ObjectDescription")
            .Add("ProjectName")
            .Add("ProjectId", GetType(Guid))
            ' This column must be added last because the base class takes the translated text from
            ' the last grid column.
            .Add(Me.Language.Name)
        End With
        ' Load the coupons for the current concept
        Concept.LoadCoupons(False)

        ' Loop through the coupons, putting them into the table.
        For Each CurrentCoupon In Concept.Coupons.GetActive

            ' Add the cell for the coupon NAME if we're in 'copy' mode and the languagestring record does not exist
            ' Add the NAME to the languagestring collection if it does not already exist. If it already 
            ' exists, we leave it so as not to overwrite changes if it already exists for a COPY.
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                ' The key matches the "{ObjectId}.Name" form the base class uses on leave, so the
                ' seeded entry is updated there instead of being duplicated.
                KeyString = CurrentCoupon.ID.ToString & ".Name"
                If Not Me.Language.Strings.ContainsKey(CStr(KeyString)) Then
                    CurrentLanguageString = New LanguageString(CurrentCoupon.ID, Me.Language.ID, "Name", CurrentCoupon.Name)
                    Me.Language.Strings.Add(CStr(KeyString), CurrentLanguageString)
                End If
            End If

            ' Create the row
            If Me.Language.Strings.ContainsKey(CurrentCoupon.ID.ToString & ".Name") Then
                ' The cell is prefilled from the string this language holds for the coupon, the one
                ' the cell is written back to on leave, or left empty when there is none.
                dt.Rows.Add(CurrentCoupon.ID, CurrentCoupon.Name, CurrentCoupon.Description, CurrentCoupon.Project.Name, CurrentCoupon.Project.ID, Me.Language.Strings.Item(CurrentCoupon.ID.ToString & ".Name").Text)
            Else
                dt.Rows.Add(CurrentCoupon.ID, CurrentCoupon.Name, CurrentCoupon.Description, CurrentCoupon.Project.Name, CurrentCoupon.Project.ID, String.Empty)
            End If
        Next

        With dgvSearchResults
            ' Create the dataview to assign to the grid.
            .DataSource = New DataView(dt)

            ' set column widths, headers and visibility.
            .Columns("ObjectId").Visible = False
            .Columns("ObjectName").HeaderText = Concept.DefaultLanguage.Name
            .Columns("ObjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            .Columns("ObjectDescription").HeaderText = "Description"
            .Columns("ObjectDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .Columns("ProjectName").HeaderText = "Project"
            .Columns("ProjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            .Columns("ProjectId").Visible = False

            .Columns(Me.Language.Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

        End With 'dgvSearchResults

    End Sub

    ''' <summary>
    ''' Screens, buttons and menus come earlier in the chain, so only items are checked here before
    ''' the save page.
    ''' </summary>
    Protected Overrides Sub SetNextPage()
        If Concept.Items.GetActive.Count > 0 Then
            NextPage = GetType(LanguagesEnterBulkLanguageStringItem)
        Else
            NextPage = GetType(LanguagesSaveExit)
        End If
    End Sub

#End Region

#Region "Methods - Private"

#End Region

End Class
#End Region
