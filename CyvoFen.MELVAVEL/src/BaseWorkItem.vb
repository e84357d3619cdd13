' Adds this module's user interface to the shell when the work item starts: tool menu entries, a
' status label naming the active concept, an options page and a navigation pane with six list
' views. Each piece reads the current concept from the ConceptService set through
' CurrentConceptService. The ConceptChanged handler keeps the status label, concept menu
' visibility and navigation pane in step when that concept changes. Command handlers take ids from
' CommandEventArgs, fill the matching list view with a table from the current concept and show it
' in the explorer workspace. Menu clicks open modal wizards or run database maintenance steps not
' yet recorded for the concept.
Imports System.Windows.Forms

Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.CompositeUI.SmartParts
Imports TorreTo.Shell.Common
Imports TorreTo.Shell.ComponentModel
Imports TorreTo.Shell
Imports TorreTo.Data.Authentication
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Work item that owns the module's menus, status label, navigation pane and list views, and
''' handles the list-showing commands those views and the pane raise.
''' </summary>
Public Class BaseWorkItem : Inherits WorkItem

#Region " Member Variables "

    ''' <summary>
    ''' Created by ExtendStatusStrip; ConceptMenuClick and ConceptChanged write to it without a null
    ''' check, so the status strip must be extended before either can run.
    ''' </summary>
    Private m_StatusLabel As ToolStripLabel = Nothing
    Private m_ConceptSelectMenu As ToolStripMenuItem = Nothing
    Private m_DatabaseUpgrade As ToolStripMenuItem = Nothing
    Private m_ConceptDBMaint As ToolStripMenuItem = Nothing
    Private m_ConceptItemMaintenance As ToolStripMenuItem = Nothing
    Private m_ConceptImportItemPrices As ToolStripMenuItem = Nothing
    Private m_ConceptExportItemPrices As ToolStripMenuItem = Nothing
    Private m_ConceptSelectSeperator As ToolStripSeparator = Nothing
    Private m_ConceptSelectMasterConcept As ToolStripMenuItem = Nothing
    Private m_ConceptSelectMasterConceptSeperator As ToolStripSeparator = Nothing
    ''' <summary>
    ''' WithEvents lets ConceptChanged attach to this service through a Handles clause, and the
    ''' handler moves to the new object when the property setter replaces it.
    ''' </summary>
    Private WithEvents m_CurrentConceptService As ConceptService = Nothing
    ''' <summary>
    ''' Stays Nothing until the first ExtendNavigationPane call, and doubles as the flag that the
    ''' pane and the list views have already been built.
    ''' </summary>
    Private m_NavPane As NavigationPaneElement = Nothing

    ''' <summary>
    ''' The list views below are created together in ExtendNavigationPane and reused on every later
    ''' command; a command that arrives before that would find them Nothing.
    ''' </summary>
    Private m_ButtonListView As ButtonListView = Nothing
    Private m_ItemListView As ItemListView = Nothing
    Private m_ItemListViewForItemTags As ItemListViewForItemTags = Nothing
    Private m_ItemListViewForPriceTierGroup As ItemListViewForPriceTierGroup = Nothing
    Private m_ItemListViewForPriceTier As ItemListViewForPriceTier = Nothing
    Private m_CouponListView As CouponListView = Nothing

#End Region

#Region " Service Dependencies "

    <ServiceDependency()> _
    Public WriteOnly Property CurrentConceptService() As ConceptService
        Set(ByVal value As ConceptService)
            ' No method here checks m_CurrentConceptService for Nothing, so this must be set
            ' before OnRunStarted runs.
            m_CurrentConceptService = value
        End Set
    End Property

#End Region

#Region " Base Work Item Overrides "

    ''' <summary>
    ''' The application is starting. this is where we define the UI Extension sites and command extension sites.
    ''' Because the RootWorkItem is for the big UI, you can extend any UI Extension or Command Extension owned
    '''  by this work item or any descendant work item.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnRunStarted()
        'Forward the call to our parent.
        MyBase.OnRunStarted()

        ' The menus are built first, and the status strip after them. The navigation pane comes
        ' last, once the concept service is in place for all of them.
        ExtendMenus()
        ExtendStatusStrip()
        ExtendTaskList()
        ExtendOptions()

        ExtendNavigationPane()

    End Sub

#End Region

#Region " Extend Menu Bar "

    Private Sub ExtendMenus()
        Dim i As Integer = 0
        ' i is the insert position within the "ToolMenuItem" site and goes up after each Add, so
        ' the entries appear in the order written. For example, a global admin with import/export
        ' enabled gets positions 0 to 5: concept menu, maintenance, item maintenance, import,
        ' export, separator.
        m_ConceptSelectMenu = UIExtensionSites("ToolMenuItem").Add(New ToolStripMenuItem("Set Active Concept"), i) : i += 1

        ' The maintenance entries are added only for global administrators. Users without that
        ' flag never get the menu items, so their handlers cannot be reached.
        If Security.CurrentUser.IsGlobalAdmin Then
            m_ConceptDBMaint = UIExtensionSites("ToolMenuItem").Add(New ToolStripMenuItem("Perform Database Maintenance"), i) : i += 1
            AddHandler m_ConceptDBMaint.Click, AddressOf DBMaintClicked

            m_ConceptItemMaintenance = UIExtensionSites("ToolMenuItem").Add(New ToolStripMenuItem("Item Maintenance"), i) : i += 1
            AddHandler m_ConceptItemMaintenance.Click, AddressOf ItemMaintenance_Clicked
        End If

        ' AndAlso stops the property read when there is no current concept. The decision is made
        ' once here at start-up, so a later concept change neither adds nor removes the import and
        ' export entries.
        If Not m_CurrentConceptService.CurrentConcept Is Nothing AndAlso m_CurrentConceptService.CurrentConcept.EnableItemPriceImportExport = True Then
            m_ConceptImportItemPrices = UIExtensionSites("ToolMenuItem").Add(New ToolStripMenuItem("Import Item Prices"), i) : i += 1
            AddHandler m_ConceptImportItemPrices.Click, AddressOf ImportItemPrices_Clicked

            m_ConceptExportItemPrices = UIExtensionSites("ToolMenuItem").Add(New ToolStripMenuItem("Export Item Prices"), i) : i += 1
            AddHandler m_ConceptExportItemPrices.Click, AddressOf ExportItemPrices_Clicked
        End If

        m_ConceptSelectSeperator = UIExtensionSites("ToolMenuItem").Add(New ToolStripSeparator, i) : i += 1


        ' The drop-down items are rebuilt from the service's concept list each time the menu
        ' opens, not kept in sync as concepts change.
        AddHandler m_ConceptSelectMenu.DropDownOpening, AddressOf ConceptMenuExpanding
        ' Placeholder child so the item behaves as a drop-down and raises DropDownOpening;
        ' ConceptMenuExpanding clears it before adding the real entries.
        m_ConceptSelectMenu.DropDownItems.Add("Filler")
        ' Choosing a concept only matters when there is more than one. With a single concept, both
        ' the menu and its separator stay hidden; ConceptChanged re-evaluates the same test.
        m_ConceptSelectMenu.Visible = (m_CurrentConceptService.Concepts.Count > 1)
        m_ConceptSelectSeperator.Visible = (m_CurrentConceptService.Concepts.Count > 1)

        RegisterHelpFile("Change Management Help", _
                         "ncm.chm", _
                         "http://www.vendor.example/cmhelp/", _
                        Cyvofen.MELVAVEL.Wizards.Resources.Project.Images.DeploymentGroup_24x24)

    End Sub
#End Region

#Region " Extend Menu Bar - Item Functionality "

    Private Sub ItemMaintenance_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        Try

            ' Without a current concept there are no items to edit, so the click does nothing.
            If m_CurrentConceptService.CurrentConcept Is Nothing Then Exit Sub

            ' Items are loaded before the check below, so an empty or Nothing Items collection
            ' skips the dialog silently.
            m_CurrentConceptService.CurrentConcept.LoadItems(False)

            If Not m_CurrentConceptService.CurrentConcept.Items Is Nothing Then
                If m_CurrentConceptService.CurrentConcept.Items.Count <> 0 Then
                    Dim ims As New Cyvofen.MELVAVEL.Wizards.ItemMaintenance
                    With ims
                        ' The wizard gets a List built from the concept's Items rather than the
                        ' collection itself.
                        .Items = m_CurrentConceptService.CurrentConcept.Items.ToList
                        .CurrentConcept = m_CurrentConceptService.CurrentConcept

                        ' ShowDialog blocks until the wizard closes, so the reload below sees
                        ' whatever it saved.
                        .ShowDialog()

                    End With
                End If
            End If

            ' Reloads the items after the dialog closes so the concept holds the state the wizard
            ' left behind; it runs even when the dialog was skipped.
            m_CurrentConceptService.CurrentConcept.LoadItems(False)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub ImportItemPrices_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        Try

            ' Stays empty when the user cancels the file dialog, which is how the check below
            ' skips the import wizard.
            Dim filePath As String = String.Empty

            ' The Using block disposes the file dialog before the import wizard opens; only the
            ' chosen path is carried out of it.
            Using openFileDialog As New OpenFileDialog()

                openFileDialog.Filter = "CSV files (*.csv)|*.csv"
                openFileDialog.Title = "Browse For Import File"
                openFileDialog.Multiselect = False
                openFileDialog.FileName = ""
                ' CheckFileExists makes the dialog refuse names of files that do not exist, so a
                ' returned path names an existing .csv file at the time of choosing.
                openFileDialog.CheckFileExists = True

                If openFileDialog.ShowDialog = DialogResult.OK Then

                    filePath = openFileDialog.FileName

                End If

            End Using

            If filePath <> String.Empty Then
                Dim ims As New Cyvofen.MELVAVEL.Wizards.ImportItemPrices
                With ims
                    .CurrentConcept = m_CurrentConceptService.CurrentConcept
                    ' The full file path, not a folder, is assigned to this property.
                    .CsvFileFolderPath = filePath
                    .ShowDialog()

                End With
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ExportItemPrices_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim ims As New Cyvofen.MELVAVEL.Wizards.ExportItemPrices
            With ims
                ' Unlike the other handlers, this one passes the current concept even when it is
                ' Nothing; the wizard receives it as is.
                .CurrentConcept = m_CurrentConceptService.CurrentConcept
                .ShowDialog()

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region " Extend Menu Bar - Database Maintenance Functionality "

    Private Sub DBUpgradeClicked(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim startInfo As New ProcessStartInfo

            startInfo.FileName = String.Format("{0}\Database\ncm.database.exe", _
                                               System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath))
            startInfo.WorkingDirectory = String.Format("{0}\Database\", _
                                                       System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath))
            startInfo.Arguments = String.Format("""{0}""", Security.Connection.ConnectionString)
            startInfo.UseShellExecute = False

            System.Diagnostics.Process.Start(startInfo)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DBMaintClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Maintenance is per concept; with no current concept the click does nothing.
        If m_CurrentConceptService.CurrentConcept Is Nothing Then Exit Sub

        ' Refreshes the records first so that steps already applied, possibly by another session,
        ' are not offered again.
        m_CurrentConceptService.CurrentConcept.LoadConceptMaintenanceRecords()

        Dim dbMaintenance As ConceptDBMaintenance
        Dim performedMaintenanceList As List(Of String) = New List(Of String)
        Dim performMaintenance As Boolean

        For Each maintenanceRecord As ConceptMaintenance In m_CurrentConceptService.CurrentConcept.ConceptMaintenanceRecords
            ' Each record's TestTrackNumber is turned into a string so it can be matched against
            ' the string keys in queryList below.
            performedMaintenanceList.Add(maintenanceRecord.TestTrackNumber.ToString)
        Next

        dbMaintenance = New ConceptDBMaintenance(m_CurrentConceptService.CurrentConcept)

        ' The steps are known by these keys, and they run in this list's order, not in the order
        ' of the Case clauses further down.
        Dim queryList As New ArrayList
        queryList.Add("4465")
        queryList.Add("107")
        queryList.Add("134")
        queryList.Add("216")
        queryList.Add("227")
        queryList.Add("481")
        queryList.Add("183")
        queryList.Add("135")

        performMaintenance = False

        ' performMaintenance becomes True if at least one key has no matching record. For example,
        ' records for all keys except "216" and "135" make it True, and only those two steps run
        ' later.
        For Each query As String In queryList
            If Not performedMaintenanceList.Contains(query) Then
                performMaintenance = True
            End If
        Next

        If performMaintenance Then
            ' The first prompt defaults to Cancel (DefaultButton3), and only Yes continues; No and
            ' Cancel both leave without changes.
            If MsgBox("Are you sure you want to perform database maintenance on the current concept?" & vbCr & vbCr & _
                   "Before you perform database maintenance be sure you have done the following:" & vbCr & _
                   "     1. Ensure that all other Change Management users are logged out." & vbCr & _
                   "     2. Verify that you have a current backup of the NCM SQL Database." & vbCr & vbCr & _
                   "Note: Do not stop the database maintenance process once it has started. If you stop the database maintenance process it may result in data corruption." _
                   & vbCr & vbCr & _
                   "Perform database maintenance?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3, "Perform Database Maintenance?") = MsgBoxResult.Yes Then
                ' The second confirmation defaults to No, so two deliberate Yes answers are needed
                ' before any step runs.
                If MsgBox("Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Perform Database Maintenance?") = MsgBoxResult.Yes Then
                    For Each query As String In queryList
                        ' The skip test is repeated so that only steps without a record run. The
                        ' list is not rebuilt between steps, so each missing step runs once in
                        ' this pass.
                        If Not performedMaintenanceList.Contains(query) Then
                            Select Case query
                                Case "4465"
                                    dbMaintenance.TT4465()
                                Case "107"
                                    dbMaintenance.DE107()
                                Case "134"
                                    dbMaintenance.DE134()
                                Case "183"
                                    dbMaintenance.DE183()
                                Case "227"
                                    dbMaintenance.DE227()
                                Case "481"
                                    dbMaintenance.US481()
                                Case "216"
                                    dbMaintenance.DE216()
                                Case "135"
                                    dbMaintenance.DE135()

                            End Select
                        End If
                    Next

                    '--- Reload maintenance records
                    m_CurrentConceptService.CurrentConcept.LoadConceptMaintenanceRecords()

                    ' Shown after the loop and the reload; an exception thrown by any step leaves
                    ' this method before the reload and this message.
                    MsgBox("Database maintenance complete.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Success")
                End If
            End If
        Else
            ' Reached when every key in queryList already has a maintenance record, so there is
            ' nothing to run.
            MsgBox("There are no new maintenance tasks to perform on this Concept.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "No new maintenance tasks")
        End If
    End Sub

#End Region

#Region " Extend Menu Bar - Concept Selection Functionality "

    Private Sub ConceptMenuExpanding(ByVal sender As Object, ByVal e As EventArgs)
        Dim tmpConcepts As List(Of Concept)

        ' Detaches the click handler from the previous entries before they are cleared. The first
        ' time, this loop sees only the "Filler" placeholder, which never had the handler.
        For Each tmpControl As ToolStripMenuItem In m_ConceptSelectMenu.DropDownItems
            RemoveHandler tmpControl.Click, AddressOf ConceptMenuClick
        Next
        m_ConceptSelectMenu.DropDownItems.Clear()

        ' The list is read fresh on every opening, so concepts added to the service show up the
        ' next time the menu opens.
        tmpConcepts = m_CurrentConceptService.Concepts

        For Each tmpConcept As Concept In tmpConcepts
            ' DropDownItems.Add returns the index of the new item, which is used to fetch it back
            ' and cast it so Tag, Checked and Enabled can be set in one With block.
            With CType(m_ConceptSelectMenu.DropDownItems(m_ConceptSelectMenu.DropDownItems.Add(New ToolStripMenuItem(tmpConcept.Name, Nothing, AddressOf ConceptMenuClick))), ToolStripMenuItem)
                ' The Concept object itself is kept in Tag; ConceptMenuClick reads it back from
                ' there.
                .Tag = tmpConcept
                If Not tmpConcept.Disabled Then
                    ' The check mark compares by reference, so only the exact object held as
                    ' CurrentConcept is marked, not an equal copy.
                    .Checked = m_CurrentConceptService.CurrentConcept Is tmpConcept
                Else
                    ' Disabled concepts are listed but greyed out, so they cannot be clicked and
                    ' never get a check mark.
                    .Enabled = False
                End If
            End With
        Next
    End Sub

    Private Sub ConceptMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Clicks from items without a Tag, such as the placeholder, are ignored.
        If Not sender Is Nothing AndAlso Not CType(sender, ToolStripMenuItem).Tag Is Nothing Then
            m_CurrentConceptService.CurrentConcept = CType(CType(sender, ToolStripMenuItem).Tag, Concept)
            ' The status label is updated here as well as in ConceptChanged, so it shows the new
            ' concept right after the click.
            With m_StatusLabel
                If Not m_CurrentConceptService.CurrentConcept Is Nothing Then
                    .Text = String.Format("Active Concept: {0}", m_CurrentConceptService.CurrentConcept.Name)
                Else
                    .Text = String.Format("No Active Concept")
                End If
                .AutoSize = True
            End With
        End If
    End Sub


    ''' <summary>
    ''' Runs when the service raises ConceptChanged, whatever set the concept. It refreshes the
    ''' status label and the visibility of the concept menu, then rebinds the navigation pane to the
    ''' new concept.
    ''' </summary>
    Private Sub ConceptChanged(ByVal NewConcept As Concept) Handles m_CurrentConceptService.ConceptChanged
        With m_StatusLabel
            If Not NewConcept Is Nothing Then
                .Text = String.Format("Active Concept: {0}", NewConcept.Name)
            Else
                .Text = String.Format("No Active Concept")
            End If
            .AutoSize = True
        End With

        m_ConceptSelectMenu.Visible = (m_CurrentConceptService.Concepts.Count > 1)
        m_ConceptSelectSeperator.Visible = (m_CurrentConceptService.Concepts.Count > 1)

        ' After start-up m_NavPane is set, so this call only hands the new concept to the existing
        ' pane instead of building a second one.
        ExtendNavigationPane()
    End Sub

#End Region

#Region " Extend Status Strip "

    Private Sub ExtendStatusStrip()

        ' The separator goes in first so the label sits after it in the "MainStatus" site.
        UIExtensionSites("MainStatus").Add(New ToolStripSeparator)

        ' Keeps the label so the concept handlers can rewrite its text later.
        m_StatusLabel = UIExtensionSites("MainStatus").Add(New ToolStripLabel)

        With m_StatusLabel
            If Not m_CurrentConceptService.CurrentConcept Is Nothing Then
                .Text = String.Format("Active Concept: {0}", m_CurrentConceptService.CurrentConcept.Name)
            Else
                .Text = String.Format("No Active Concept")
            End If
            ' AutoSize lets the label widen or shrink to fit concept names of any length.
            .AutoSize = True
        End With

    End Sub

#End Region

#Region " Extend Task List "

    Private Sub ExtendTaskList()
    End Sub

#End Region

#Region " Extend Options "

    Private Sub ExtendOptions()
        Dim tmpOptions As New MELVAVELOptions
        ' Gives the options page a reference back to this work item before it is registered.
        tmpOptions.RootWorkItem = Me
        UIExtensionSites("OptionsDialog").Add(tmpOptions)
        tmpOptions = Nothing
    End Sub

#End Region

#Region " Show Coupon List "

    <CommandHandler("SmartPart.ShowCouponList")> _
    Public Sub ShowCouponList(ByVal sender As Object, ByVal e As EventArgs)
        ' Only an exact CommandEventArgs is handled, not a subclass of it; any other argument type
        ' makes the command do nothing.
        If e.GetType Is GetType(CommandEventArgs) Then
            Dim c As CommandEventArgs = CType(e, CommandEventArgs)

            ' Arguments(0) is a project id in Guid text form. It is used for the coupon query and
            ' to look up the project name for the view's caption.
            If c.Arguments.Length = 1 Then
                m_CouponListView.SetData(m_CurrentConceptService.CurrentConcept.GetCouponTable(c.Arguments(0)))
                m_CouponListView.Text = String.Format("Coupon List - Project '{0}'", _
                                                       m_CurrentConceptService.CurrentConcept.Projects(New Guid(c.Arguments(0).ToString)).Name)
                ' The same ButtonListView-style instance created in ExtendNavigationPane is
                ' refilled and shown each time, so only one coupon list is open at a time.
                Workspaces("ExplorerWorkSpace").Show(m_CouponListView, New SmartPartInfo("Coupon List", "Coupon List"))
            Else
                Throw New InvalidOperationException("This method requires 1 parameters, Project Id")
            End If
            c = Nothing
        End If

    End Sub

#End Region

#Region " Show Button List "

    <CommandHandler("SmartPart.ShowButtonList")> _
    Public Sub ShowButtonList(ByVal sender As Object, ByVal e As EventArgs)
        If e.GetType Is GetType(CommandEventArgs) Then
            Dim c As CommandEventArgs = CType(e, CommandEventArgs)

            ' Arguments(0) is the project id and Arguments(1) is converted with CInt, so it must
            ' be numeric; any other count throws.
            If c.Arguments.Length = 2 Then
                m_ButtonListView.SetData(m_CurrentConceptService.CurrentConcept.GetButtonTable(c.Arguments(0), CInt(c.Arguments(1))))
                m_ButtonListView.Text = String.Format("Button List - Project '{0}'", _
                                                       m_CurrentConceptService.CurrentConcept.Projects(New Guid(c.Arguments(0).ToString)).Name)
                Workspaces("ExplorerWorkSpace").Show(m_ButtonListView, New SmartPartInfo("Button List", "Button List"))
            Else
                Throw New InvalidOperationException("This method requires 2 parameters, Project Id and Button Type")
            End If
            c = Nothing
        End If

    End Sub

#End Region

#Region " Show Item List "

    <CommandHandler("SmartPart.ShowItemList")> _
    Public Sub ShowItemList(ByVal sender As Object, ByVal e As EventArgs)
        If e.GetType Is GetType(CommandEventArgs) Then
            Dim c As CommandEventArgs = CType(e, CommandEventArgs)

            If c.Arguments.Length = 2 Then
                ' Both arguments are passed through unchanged: project id first, then minor
                ' category id.
                m_ItemListView.SetData(m_CurrentConceptService.CurrentConcept.GetItemTable(c.Arguments(0), c.Arguments(1)))
                m_ItemListView.Text = String.Format("Item List - Project '{0}'", _
                                                       m_CurrentConceptService.CurrentConcept.Projects(New Guid(c.Arguments(0).ToString)).Name)
                Workspaces("ExplorerWorkSpace").Show(m_ItemListView, New SmartPartInfo("Item List", "Item List"))
            Else
                Throw New InvalidOperationException("This method requires 2 parameters, Project Id and Minor Category Id")
            End If
            c = Nothing
        End If

    End Sub

#End Region

#Region " Show Item List For Price Tier Group "

    <CommandHandler("SmartPart.ShowItemListForPriceTierGroup")> _
    Public Sub ShowItemListForPriceTierGroup(ByVal sender As Object, ByVal e As EventArgs)
        If e.GetType Is GetType(CommandEventArgs) Then
            Dim c As CommandEventArgs = CType(e, CommandEventArgs)

            If c.Arguments.Length = 1 Then
                ' The single argument is a price tier group id, used both for the item query and,
                ' parsed as a Guid, for the group name in the caption.
                m_ItemListViewForPriceTierGroup.SetData(m_CurrentConceptService.CurrentConcept.GetItemTableForPriceTierGroup(c.Arguments(0)))
                m_ItemListViewForPriceTierGroup.Text = String.Format("Item List - Price Tier Group '{0}'", _
                                                                     m_CurrentConceptService.CurrentConcept.PriceTierGroups(New Guid(c.Arguments(0).ToString)).Name)
                Workspaces("ExplorerWorkSpace").Show(m_ItemListViewForPriceTierGroup, New SmartPartInfo("Item List for Price Tier Group", "Item List for Price Tier Group"))
            Else
                Throw New InvalidOperationException("This method requires 1 paramater, Price Tier Group Id")
            End If
            c = Nothing
        End If
    End Sub
#End Region

#Region " Show Item List For Price Tier "

    <CommandHandler("SmartPart.ShowItemListForPriceTier")> _
    Public Sub ShowItemListForPriceTier(ByVal sender As Object, ByVal e As EventArgs)
        If e.GetType Is GetType(CommandEventArgs) Then
            Dim c As CommandEventArgs = CType(e, CommandEventArgs)

            If c.Arguments.Length = 2 Then
                ' The tier id is stored on the view first, because the next line uses that stored
                ' value as the key to find the tier's name inside its group.
                m_ItemListViewForPriceTier.CurrentPriceTierId = New Guid(c.Arguments(0).ToString)
                ' Arguments(1) picks the group and the stored Arguments(0) picks the tier within
                ' it, so a tier id that is not in the given group fails the lookup.
                m_ItemListViewForPriceTier.CurrentPriceTierName = m_CurrentConceptService.CurrentConcept.PriceTierGroups(New Guid(c.Arguments(1).ToString)).PriceTiers(m_ItemListViewForPriceTier.CurrentPriceTierId).Name
                m_ItemListViewForPriceTier.SetData(m_CurrentConceptService.CurrentConcept.GetItemTableForPriceTier(c.Arguments(0)))
                m_ItemListViewForPriceTier.Text = String.Format("Item List - Price Tier '{0}'", m_ItemListViewForPriceTier.CurrentPriceTierName)
                Workspaces("ExplorerWorkSpace").Show(m_ItemListViewForPriceTier, New SmartPartInfo("Item List for Price Tier", "Item List for Price Tier"))
            Else
                Throw New InvalidOperationException("This method requires 2 parameters, Price Tier Id and Price Tier Group Id")
            End If
            c = Nothing
        End If
    End Sub
#End Region

#Region " Show Item List for Item Tag "

    <CommandHandler("SmartPart.ShowItemListForItemTag")> _
    Public Sub ShowItemListForItemTag(ByVal sender As Object, ByVal e As EventArgs)
        If e.GetType Is GetType(CommandEventArgs) Then
            Dim c As CommandEventArgs = CType(e, CommandEventArgs)

            ' Zero arguments or more than two are rejected up front; the two branches below cover
            ' exactly one and exactly two.
            If c.Arguments.Length = 0 OrElse c.Arguments.Length > 2 Then
                Throw New InvalidOperationException("This method requires 1 or 2 parameters, ItemTagType ID OR ItemTagType ID and ItemTag ID")
            End If

            If c.Arguments.Length = 1 Then
                'The NavigationComponent here must've sent only the ItemTagType, and no specific ItemTag.
                Dim tmpTable As DataTable = Nothing
                ' Single throws unless exactly one ItemTagType has this id, so an unknown id fails
                ' here.
                Dim tmpItemTagType As ItemTagType = m_CurrentConceptService.CurrentConcept.ItemTagTypes.Where(Function(x) x.ID = New Guid(c.Arguments(0).ToString)).Single
                m_ItemListViewForItemTags.CurrentItemTagType = tmpItemTagType
                ' Clearing the tag tells the view it is showing a whole tag type rather than one
                ' tag.
                m_ItemListViewForItemTags.CurrentItemTag = Nothing

                'Get all Items for all ItemTags for the chosen ItemTagType and add a column displaying the ItemTag value for each row.

                Dim dt As DataTable
                ' Builds one table per tag and tags every row with that tag's name. For example,
                ' tag A with 3 items and tag B with 2 give 5 rows whose ItemTag column reads A, A,
                ' A, B, B. If the type has no tags, tmpTable stays Nothing and is passed to
                ' SetData as is.
                For Each itemTag As ItemTag In tmpItemTagType.ItemTags
                    dt = m_CurrentConceptService.CurrentConcept.GetItemTableForItemTags(itemTag.ID.ToString)
                    ' The ItemTag column is added to each table before the merge, so the combined
                    ' table keeps it and each row keeps its tag name.
                    dt.Columns.Add("ItemTag")
                    For Each dr As DataRow In dt.Rows
                        dr("ItemTag") = itemTag.Name
                    Next

                    If Not tmpTable Is Nothing Then
                        ' DataTable.Merge appends the rows of dt. If the tables have a primary
                        ' key, rows with the same key are combined instead of added.
                        tmpTable.Merge(dt)
                    Else
                        ' The first tag's table becomes the base that later tags are merged into.
                        tmpTable = dt
                    End If
                Next

                m_ItemListViewForItemTags.SetData(tmpTable)
                Workspaces("ExplorerWorkSpace").Show(m_ItemListViewForItemTags, New SmartPartInfo("Item List - Item Tags", "Item List - Item Tags"))
            Else
                'Get all Items for only the one ItemTag Supplied in the parameters. (ItemTagType and itemtag)
                Dim tmpTable As DataTable = Nothing
                Dim itemTagType As ItemTagType = m_CurrentConceptService.CurrentConcept.ItemTagTypes.Where(Function(x) x.ID = New Guid(c.Arguments(0).ToString)).Single
                ' Both lookups use Single, so the tag must belong to the given tag type and be
                ' unique in it.
                Dim itemTag As ItemTag = itemTagType.ItemTags.Where(Function(x) x.ID = New Guid(c.Arguments(1).ToString)).Single
                m_ItemListViewForItemTags.CurrentItemTagType = itemTagType
                m_ItemListViewForItemTags.CurrentItemTag = itemTag

                ' Same query and added ItemTag column as the one-argument branch, but for this one
                ' tag, so the view gets the same column layout either way.
                tmpTable = m_CurrentConceptService.CurrentConcept.GetItemTableForItemTags(itemTag.ID.ToString)
                tmpTable.Columns.Add("ItemTag")
                For Each dr As DataRow In tmpTable.Rows
                    dr("ItemTag") = itemTag.Name
                Next

                m_ItemListViewForItemTags.SetData(tmpTable)
                Workspaces("ExplorerWorkSpace").Show(m_ItemListViewForItemTags, New SmartPartInfo("Item List - Item Tags", "Item List - Item Tags"))
            End If

            c = Nothing
        End If
    End Sub
#End Region

#Region " Extend Navigation Pane "

    Private Sub ExtendNavigationPane()
        ' Built once: the first call creates the pane and all list views, and later calls only
        ' rebind the existing pane.
        If m_NavPane Is Nothing Then
            ' The pane is given the concept that is current at start-up, which may be Nothing.
            Dim tmpPane As New ConceptNavPane(m_CurrentConceptService.CurrentConcept)

            ' Each view is created in RootWorkItem's SmartParts under a fixed id. The command
            ' handlers reuse these instances rather than creating new ones.
            m_ButtonListView = RootWorkItem.SmartParts.AddNew(Of ButtonListView)("MELVAVEL.ButtonListView")
            m_ItemListView = RootWorkItem.SmartParts.AddNew(Of ItemListView)("MELVAVEL.ItemListView")
            m_ItemListViewForItemTags = RootWorkItem.SmartParts.AddNew(Of ItemListViewForItemTags)("MELVAVEL.ItemListViewForItemTags")
            m_ItemListViewForPriceTierGroup = RootWorkItem.SmartParts.AddNew(Of ItemListViewForPriceTierGroup)("MELVAVEL.ItemListViewForPriceTierGroup")
            m_ItemListViewForPriceTier = RootWorkItem.SmartParts.AddNew(Of ItemListViewForPriceTier)("MELVAVEL.ItemListViewForPriceTier")
            m_CouponListView = RootWorkItem.SmartParts.AddNew(Of CouponListView)("MELVAVEL.CouponListView")

            ' RootWorkItem is set to this work item on the pane and on every view so they refer
            ' back to it.
            tmpPane.RootWorkItem = Me
            m_ButtonListView.RootWorkItem = Me
            m_ItemListView.RootWorkItem = Me
            m_ItemListViewForItemTags.RootWorkItem = Me
            m_ItemListViewForPriceTierGroup.RootWorkItem = Me
            m_ItemListViewForPriceTier.RootWorkItem = Me
            m_CouponListView.RootWorkItem = Me

            ' The task image is redrawn at 24 by 24 pixels for the outlook bar entry.
            Dim tmpElement As New NavigationPaneElement("Restaurant Concept", New Bitmap(Cyvofen.MELVAVEL.Wizards.Resources.Concept.Images.TaskImage, 24, 24), tmpPane)
            m_NavPane = tmpElement
            UIExtensionSites("OutlookBar").Add(tmpElement)
        Else
            ' Assumes the element's control is still the ConceptNavPane created above; the cast
            ' throws if it has been replaced.
            CType(m_NavPane.Control, ConceptNavPane).SetConcept(m_CurrentConceptService.CurrentConcept)
        End If
    End Sub

#End Region

#Region " Public Functions "

    Friend ReadOnly Property ActiveConcept() As Concept
        Get
            If m_CurrentConceptService.CurrentConcept Is Nothing Then
                Return Nothing
            Else
                ' Returns Nothing when the current concept has an empty id and the shared Concepts
                ' collection is empty, since there is nothing to look it up in.
                If m_CurrentConceptService.CurrentConcept.ID = Guid.Empty AndAlso Concept.Concepts.Count = 0 Then
                    Return Nothing
                Else
                    ' Returns the instance held in the shared Concept.Concepts collection under
                    ' the current concept's id, rather than the service's own object.
                    Return Concept.Concepts(m_CurrentConceptService.CurrentConcept.ID)
                End If
            End If
        End Get
    End Property

#End Region

End Class
