' Builds the desktop application's root work item. When its run starts, it creates the local
' report service, registers the admin rights, then adds commands, menus and task-list buttons,
' most of them gated by the current user's rights. Menu items and task links carry a command key
' as their Name or link value. The click handlers look that key up in Commands and execute it,
' passing the report object kept in Tag for report items. CreateReports must run before
' CreateCommands and CreateMenus, because both read m_ReportService, which the constructor leaves
' Nothing.
Imports TorreTo.CompositeUI
Imports TorreTo.Reporting
Imports TorreTo.Shell
Imports Security = TorreTo.Data.Authentication.Security

Public Class ApplicationWorkItem
    Inherits WorkItem

    ''' <summary>
    ''' Report service shared by the Reports menu and the three ReportCommands; it stays Nothing
    ''' until CreateReports assigns it.
    ''' </summary>
    Private m_ReportService As LocalReportService

    Public Sub New()
        m_ReportService = Nothing
    End Sub

    ''' <summary>
    ''' The order is required: reports first so the service exists, and rights registered before any
    ''' HasRight check in this class. Commands come before menus and tasks, whose item names refer
    ''' to command keys.
    ''' </summary>
    Protected Overrides Sub OnRunStarted()
        MyBase.OnRunStarted()
        CreateReports()
        CreateRights()
        CreateCommands()
        CreateMenus()
        CreateTasks()
    End Sub

    ''' <summary>
    ''' The Using block disposes the activation controller after ShowActivation returns.
    ''' </summary>
    Private Sub ShowLicenseWizard(ByVal sender As Object, ByVal e As System.EventArgs)

        Using walkthroughController As New TorreTo.Licensing.LicenseActivationController
            walkthroughController.ShowActivation()
        End Using

    End Sub

    Private Sub CreateMenus()

        Dim tsmi As ToolStripMenuItem
        '//File Menu Items
        Dim FileMenu As UIExtensionSite = UIExtensionSites("FileMenuItem")
        '// FileMenu Buttons
        tsmi = FileMenu.Add(New ToolStripMenuItem("&Login as a different user...", Nothing, AddressOf ClickHandler, "Admin.Relogin"))
        ' The command key matches the menu item's Name "Admin.Relogin", which ClickHandler uses to
        ' find the command.
        Commands.Add(New AdminCommands("Relogin"), "Admin.Relogin")
        tsmi = Nothing

        '// Add Separator to last dropdown item
        FileMenu.Add(New ToolStripSeparator)

        FileMenu = Nothing

        ' The Admin menu appears only if the user has at least one of the two view rights. Each
        ' entry is then gated by its own right, so a user with only ViewRoles sees just Security
        ' Roles.
        If Security.CurrentUser.HasRight("Admin.ViewUsers") Or Security.CurrentUser.HasRight("Admin.ViewRoles") Then
            '//Admin Menu Item
            Dim Admin As ToolStripMenuItem
            Admin = UIExtensionSites("MainMenuBar").Add(New ToolStripMenuItem("&Admin"))

            If Security.CurrentUser.HasRight("Admin.ViewUsers") Then
                ' The Name "Admin.Users" matches the command that CreateCommands registers under
                ' the same right, so ClickHandler can resolve it.
                Admin.DropDownItems.Add(New ToolStripMenuItem("&User Accounts...", My.Resources.Users, AddressOf ClickHandler, "Admin.Users"))

            End If

            If Security.CurrentUser.HasRight("Admin.ViewRoles") Then
                Admin.DropDownItems.Add(New ToolStripMenuItem("&Security Roles...", My.Resources.Roles, AddressOf ClickHandler, "Admin.Roles"))
            End If
            Admin = Nothing


        End If
        '//Reports Menu items

        Dim Reports As ToolStripMenuItem
        Reports = UIExtensionSites("MainMenuBar").Add(New ToolStripMenuItem("&Reports"))

        Dim rpt As LocalReportService.Report
        ' A group submenu is created the first time its group name appears, and later reports find
        ' it through the collection's Name indexer. For example, two reports in group "Sales" give
        ' one "Sales" submenu with two items. Group items have no Tag, so clicking one does
        ' nothing in ReportClickHandler.
        For Each rpt In m_ReportService.ToReportArray()
            '//Create Category if not exits
            If Reports.DropDownItems(rpt.Group) Is Nothing Then
                Reports.DropDownItems.Add(New ToolStripMenuItem( _
                    rpt.Group, Nothing, AddressOf ReportClickHandler, rpt.Group _
                    ))
            End If

            '//Add the Report Title Menu
            Dim itmIndex As Integer
            ' Add returns the new item's index within the group submenu. That index is used to
            ' store the report object in Tag, which ReportClickHandler passes to Reports.Execute.
            itmIndex = DirectCast(Reports.DropDownItems(rpt.Group), ToolStripMenuItem).DropDownItems.Add(New ToolStripMenuItem( _
                rpt.Name, Nothing, AddressOf ReportClickHandler, rpt.Name))

            '//Store the report name as the Tag
            DirectCast(Reports.DropDownItems(rpt.Group), ToolStripMenuItem). _
                DropDownItems(itmIndex).Tag = rpt.Report
        Next

        ' The separator is added only when at least one group was created, to divide the
        ' single-report groups from the Multiple Reports submenu.
        If Reports.DropDownItems.Count > 0 Then Reports.DropDownItems.Add(New ToolStripSeparator)

        ' Add Multiple Report Menu Items

        Dim rptm As LocalReportService.Report
        ' A second pass over the same report array lists every report again under one "Multiple
        ' Reports" submenu, created on the first iteration. Its items dispatch to Reports.Multiple
        ' instead of Reports.Execute.
        For Each rptm In m_ReportService.ToReportArray()

            '//Create Category if not exits
            If Reports.DropDownItems("Multiple Reports") Is Nothing Then
                Reports.DropDownItems.Add(New ToolStripMenuItem( _
                    "Multiple Reports", Nothing, AddressOf MutipleReportClickHandler, "Multiple Reports" _
                    ))
            End If

            '//Add the Report Title Menu
            Dim itmmIndex As Integer
            itmmIndex = DirectCast(Reports.DropDownItems("Multiple Reports"), ToolStripMenuItem).DropDownItems.Add(New ToolStripMenuItem( _
                rptm.Name, Nothing, AddressOf MutipleReportClickHandler, rptm.Name))

            '//Store the report name as the Tag
            DirectCast(Reports.DropDownItems("Multiple Reports"), ToolStripMenuItem). _
                DropDownItems(itmmIndex).Tag = rptm.Report
        Next

        ' With no reports, neither loop adds anything, so the count is 0 and the Reports menu is
        ' shown disabled.
        If Reports.DropDownItems.Count = 0 Then
            Reports.Enabled = False
        Else
            Reports.Enabled = True
        End If

        Reports = Nothing
        ' Registers a help entry with a relative CHM path, a web address and the globe icon.
        TorreTo.Shell.Common.Functions.RegisterHelpFile("CyvoFen Website", "./Common2/Help/desktop.chm", "http://www.vendor.example/", My.Resources.Globe.ToBitmap())


    End Sub

    Private Sub CreateCommands()

        '//Commands for the form
        If Deployment.ApplicationUpdate.CanUpdate = True Then
            ' The update commands exist only when the deployment reports that it can update.
            Commands.Add(New UpdateCommands("CheckForUpdates"), "Updates.Check")
            Commands.Add(New UpdateCommands("Update"), "Updates.Update")
        End If

        '//Admin commands
        If Security.CurrentUser.HasRight("Admin.ViewUsers") Then
            ' These keys must match the Names of the menu items and task buttons gated by the same
            ' rights. A user without a right gets neither the command nor the item that points at
            ' it.
            Commands.Add(New AdminCommands("Users"), "Admin.Users")

            If Security.CurrentUser.HasRight("Admin.AddUser") Then
                Commands.Add(New AdminCommands("Users.New"), "Admin.Users.New")
            End If

        End If
        If Security.CurrentUser.HasRight("Admin.ViewRoles") Then
            Commands.Add(New AdminCommands("Roles"), "Admin.Roles")
            If Security.CurrentUser.HasRight("Admin.AddRole") Then
                Commands.Add(New AdminCommands("Roles.New"), "Admin.Roles.New")
            End If
        End If

        '// Reports
        Commands.Add(New ReportCommands("Reports.Run", m_ReportService), "Reports.Run")
        ' All three report commands share m_ReportService, so it must already be set by
        ' CreateReports.
        Commands.Add(New ReportCommands("Reports.Execute", m_ReportService), "Reports.Execute")
        Commands.Add(New ReportCommands("Reports.Multiple", m_ReportService), "Reports.Multiple")

    End Sub

    ''' <summary>
    ''' Each task button's Name is its command key, for example "Admin.Users", and each sub-link
    ''' carries its own key as its value.
    ''' </summary>
    Private Sub CreateTasks()
        If Security.CurrentUser.HasRight("Admin.ViewUsers") Then
            With UIExtensionSites("TaskList")
                With .Add(New CommandListButton("User Accounts", _
                My.Resources.Users, "Admin.Users"))

                    ' TaskClickHandler receives this key as e.Value and executes it; the matching
                    ' command was added in CreateCommands under the same right.
                    If Security.CurrentUser.HasRight("Admin.AddUser") Then
                        .SubItems.Add(New CommandListButton.CommandListLink("Add a user account", "Admin.Users.New"))

                    End If

                    If Security.CurrentUser.HasRight("Admin.EditUser") Then
                        .SubItems.Add(New CommandListButton.CommandListLink("Manage a user account", "Admin.Users"))

                    End If

                    ' The handler is attached per button. It is called for both the button and its
                    ' links, with an empty value for the button itself.
                    AddHandler .LinkClicked, AddressOf TaskClickHandler
                End With

            End With
        End If

        If Security.CurrentUser.HasRight("Admin.ViewRoles") Then
            With UIExtensionSites("TaskList")
                With .Add(New CommandListButton("Security Roles", _
               My.Resources.Roles, "Admin.Roles"))

                    If Security.CurrentUser.HasRight("Admin.AddRole") Then
                        .SubItems.Add(New CommandListButton.CommandListLink("Add a security role", "Admin.Roles.New"))
                    End If

                    If Security.CurrentUser.HasRight("Admin.EditRole") Then
                        .SubItems.Add(New CommandListButton.CommandListLink("Manage a security role", "Admin.Roles"))
                    End If

                    AddHandler .LinkClicked, AddressOf TaskClickHandler
                End With
            End With
        End If

    End Sub
    ''' <summary>
    ''' Registers each right key with a display name and description; these keys are the strings
    ''' that HasRight checks throughout this class.
    ''' </summary>
    Private Sub CreateRights()
        '//Register Rights for this work item
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.ViewUsers", "View Users", "This right allows users/roles to view User Accounts from the Admin Page")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.AddUser", "Add Users", "This right allows users/roles to add new User Accounts")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.EditUser", "Edit Users", "This right allows users/roles to edit User Accounts")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.EditUserRights", "Edit User Rights", "This right allows users/roles to edit User Accounts Rights")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.EditUserRoles", "Edit User Roles", "This right allows users/roles to edit UserAccounts Assigned Roles")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.DeleteUser", "Delete Users", "This right allows users/roles to delete User Accounts")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.DisableUser", "Disable Users", "This right allows users/roles to disable User Accounts")


        TorreTo.Shell.Common.Functions.RegisterRight("Admin.ViewRoles", "View Roles", "This right allows users/roles to view Security Roles from the Admin Page")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.AddRole", "Add Roles", "This right allows users/roles to add new Security Roles")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.EditRole", "Edit Roles", "This right allows users/roles to edit Security Roles")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.EditRoleAdmin", "Set Global Admin", "This right allows users/roles to set a Security Role to Global Admin")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.DeleteRole", "Delete Roles", "This right allows users/roles to delete Security Roles")
        TorreTo.Shell.Common.Functions.RegisterRight("Admin.EditRoleRights", "Edit Role Rights", "This right allows users/roles to edit Security Roles Rights")
    End Sub

    Private Sub CreateReports()
        ' Reports ship under the application folder, and extra reports can be added from a folder
        ' under the user's Documents.
        Dim reportPath As String = TorreTo.Shell.Common.Settings.ApplicationPath & "\Reports\"
        Dim myDocumentsReportsPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\My CyvoFen\Reports"

        '// Ensure paths exist (myDocumentsReportsPath does not exist in deployed version of app)
        IO.Directory.CreateDirectory(reportPath)
        ' CreateDirectory makes no change when the folder already exists, so both calls can run on
        ' every start.
        IO.Directory.CreateDirectory(myDocumentsReportsPath)

        '// Create the LocalReportService
        m_ReportService = New LocalReportService(reportPath)

        '// Find and install additional reports in My Documents. 
        m_ReportService.AddReports(myDocumentsReportsPath)
    End Sub

    Private Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The menu item's Name is the command key; the DirectCast requires the sender to be a
        ' ToolStripMenuItem.
        Commands(DirectCast(sender, ToolStripMenuItem).Name).Execute(New Object() {})
    End Sub

    Private Sub ReportClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only items with a Tag hold a report; group headers have none and are skipped.
        If (TypeOf (sender) Is ToolStripMenuItem) Then
            Dim sendItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

            If (Not sendItem.Tag Is Nothing) Then
                Commands("Reports.Execute").Execute(New Object() {sendItem.Tag})
            End If
            sendItem = Nothing
        End If
    End Sub

    Private Sub TaskClickHandler(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)
        ' An empty value means the button itself was clicked, so its Name is the key. Otherwise
        ' the link's value, such as "Admin.Roles.New", is used.
        If (e.Value.Length = 0) Then
            Commands(CType(sender, CommandListButton).Name).Execute(New Object() {})
        Else
            Commands(e.Value).Execute(New Object() {})
        End If
    End Sub

    ''' <summary>
    ''' Works like ReportClickHandler, but sends the tagged report to the Reports.Multiple command.
    ''' </summary>
    Private Sub MutipleReportClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If (TypeOf (sender) Is ToolStripMenuItem) Then
            Dim sendItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

            If (Not sendItem.Tag Is Nothing) Then
                Commands("Reports.Multiple").Execute(New Object() {sendItem.Tag})
            End If
            sendItem = Nothing
        End If
    End Sub


End Class
