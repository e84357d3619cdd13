Imports TorreTo.CompositeUI.SmartParts

Namespace Shell

    ''' <summary>
    ''' The main window: menus (File, Tools, Go, Help and those added to the menu bar), status
    ''' bar, task list and navigation bar on the left, and the explorer workspace.
    ''' </summary>
    Public Class Office2007Shell
        Inherits DevComponents.DotNetBar.Office2007Form

        Private ReadOnly m_Menu As New MenuStrip
        Private ReadOnly m_FileMenu As New ToolStripMenuItem("&File")
        Private ReadOnly m_ToolsMenu As New ToolStripMenuItem("&Tools")
        Private ReadOnly m_GoMenu As New ToolStripMenuItem("&Go")
        Private ReadOnly m_HelpMenu As New ToolStripMenuItem("&Help")
        Private ReadOnly m_Status As New StatusStrip
        Private ReadOnly m_TaskList As New FlowLayoutPanel
        Private ReadOnly m_OutlookBar As New TabControl
        Private ReadOnly m_Workspace As New TabWorkspace
        ''' <summary>
        ''' Filled through the "OptionsDialog" site. ShowOptions makes one tab per entry and calls
        ''' Save on each after OK.
        ''' </summary>
        Private ReadOnly m_Options As New List(Of Common.IOptionsForm)

        Public Sub New()
            Text = "CyvoFen Desktop"
            Size = New Size(1024, 720)
            StartPosition = FormStartPosition.CenterScreen
            ' At construction, Exit is the only File item; the FileMenuItem site's keepLast of 1
            ' keeps added items above it.
            m_FileMenu.DropDownItems.Add(New ToolStripMenuItem("E&xit", Nothing, Sub() Close()))
            m_ToolsMenu.DropDownItems.Add(New ToolStripMenuItem("&Options...", Nothing, Sub() ShowOptions()))
            ' Help is last on the bar, and the MainMenuBar site's keepLast of 1 keeps added menus
            ' in front of it.
            m_Menu.Items.AddRange(New ToolStripItem() {m_FileMenu, m_ToolsMenu, m_GoMenu, m_HelpMenu})

            m_TaskList.Dock = DockStyle.Fill
            m_TaskList.FlowDirection = FlowDirection.TopDown
            m_TaskList.WrapContents = False
            m_TaskList.AutoScroll = True
            m_TaskList.BackColor = Color.FromArgb(227, 239, 255)
            m_OutlookBar.Dock = DockStyle.Bottom
            m_OutlookBar.Height = 260
            m_OutlookBar.Alignment = TabAlignment.Bottom
            ' Hidden until AddNavigationPane adds the first pane, so the task list fills the whole
            ' left column until then.
            m_OutlookBar.Visible = False
            ' Every pane image is appended to this 24×24 list, so each image's index is the list
            ' count at the moment it is added, minus one.
            m_OutlookBar.ImageList = New ImageList With {.ImageSize = New Size(24, 24)}
            m_Workspace.Dock = DockStyle.Fill

            ' FixedPanel1 keeps the left column's width when the window is resized; only the
            ' workspace grows.
            Dim split As New SplitContainer With {.Dock = DockStyle.Fill, .FixedPanel = FixedPanel.Panel1}
            split.Panel1.Controls.Add(m_TaskList)
            split.Panel1.Controls.Add(m_OutlookBar)
            split.Panel2.Controls.Add(m_Workspace)
            ' WinForms docks controls from the last added to the first. The menu and status strip
            ' therefore take the top and bottom edges before the split container fills what
            ' remains.
            Controls.Add(split)
            Controls.Add(m_Status)
            Controls.Add(m_Menu)
            MainMenuStrip = m_Menu
            split.SplitterDistance = 260
        End Sub

        ''' <summary>Registers the window's sites and the "ExplorerWorkSpace" on the root work item.</summary>
        Friend Sub RegisterSites(ByVal root As CompositeUI.WorkItem)
            ' Each site is a callback that receives the element and a requested index. A negative
            ' index means the element is placed by the site's own default.
            With root.UIExtensionSites
                ' Items added at the end of the File, Tools and menu bar go before Exit, Options and Help.
                .RegisterSite("FileMenuItem", MenuSite(m_FileMenu.DropDownItems, 1))
                .RegisterSite("ToolMenuItem", MenuSite(m_ToolsMenu.DropDownItems, 1))
                .RegisterSite("MainMenuBar", MenuSite(m_Menu.Items, 1))
                .RegisterSite("GoMenuItem", MenuSite(m_GoMenu.DropDownItems, 0))
                .RegisterSite("HelpMenuItem", MenuSite(m_HelpMenu.DropDownItems, 0))
                .RegisterSite("MainStatus", MenuSite(m_Status.Items, 0))
                ' The element must be a Control. It is appended, then moved to the requested
                ' position when the index is zero or greater.
                .RegisterSite("TaskList", New CompositeUI.UIExtensionSite(
                    Sub(element, index)
                        m_TaskList.Controls.Add(CType(element, Control))
                        If index >= 0 Then m_TaskList.Controls.SetChildIndex(CType(element, Control), index)
                    End Sub))
                ' The index is ignored, so navigation panes appear in the order they are
                ' registered.
                .RegisterSite("OutlookBar", New CompositeUI.UIExtensionSite(Sub(element, index) AddNavigationPane(CType(element, NavigationPaneElement))))
                .RegisterSite("OptionsDialog", New CompositeUI.UIExtensionSite(Sub(element, index) m_Options.Add(CType(element, Common.IOptionsForm))))
            End With
            ' Smart parts shown in "ExplorerWorkSpace" open as tabs of m_Workspace.
            root.Workspaces.Add(m_Workspace, "ExplorerWorkSpace")
        End Sub

        Private Shared Function MenuSite(ByVal items As ToolStripItemCollection, ByVal keepLast As Integer) As CompositeUI.UIExtensionSite
            ' Example: a File menu of [Open, Exit] with keepLast 1 and index -1 inserts at 2 - 1 =
            ' 1, giving [Open, New, Exit]. With keepLast 0 the item is appended; a non-negative
            ' index is used exactly as given.
            Return New CompositeUI.UIExtensionSite(Sub(element, index) items.Insert(If(index >= 0, index, items.Count - keepLast), CType(element, ToolStripItem)))
        End Function

        Private Sub AddNavigationPane(ByVal element As NavigationPaneElement)
            Dim page As New TabPage(element.Title)
            If element.Image IsNot Nothing Then
                m_OutlookBar.ImageList.Images.Add(element.Image)
                page.ImageIndex = m_OutlookBar.ImageList.Images.Count - 1
            End If
            ' The pane's own control is moved onto the new tab and stretched to fill it.
            element.Control.Dock = DockStyle.Fill
            page.Controls.Add(element.Control)
            m_OutlookBar.TabPages.Add(page)
            ' The bar becomes visible with the first pane and stays visible after that.
            m_OutlookBar.Visible = True
        End Sub

        ''' <summary>The Options dialog: one tab per registered options page; OK saves them all.</summary>
        Private Sub ShowOptions()
            Using dialog As New Form With {.Text = "Options", .Size = New Size(640, 480), .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
                ' Each open of the dialog puts every page's PropertyObject onto a freshly created
                ' tab.
                For Each page As Common.IOptionsForm In m_Options
                    Dim tab As New TabPage(page.Name) With {.ToolTipText = page.Description}
                    page.PropertyObject.Dock = DockStyle.Fill
                    tab.Controls.Add(page.PropertyObject)
                    tabs.TabPages.Add(tab)
                Next
                Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                buttons.Controls.AddRange(New Control() {cancel, ok})
                dialog.Controls.Add(tabs)
                dialog.Controls.Add(buttons)
                dialog.AcceptButton = ok
                dialog.CancelButton = cancel
                ' Save is called on every registered page only after OK; Cancel saves none of
                ' them.
                If dialog.ShowDialog(Me) = DialogResult.OK Then m_Options.ForEach(Sub(page) page.Save())
                ' The pages stay alive for the next time the dialog opens.
                tabs.TabPages.Cast(Of TabPage).ToList().ForEach(Sub(tab) tab.Controls.Clear())
            End Using
        End Sub
    End Class

    ''' <summary>A tabbed workspace: each smart part shown gets a tab, shown again when it has one.</summary>
    Friend Class TabWorkspace
        Inherits TabControl
        Implements IWorkspace

        ''' <summary>
        ''' With no SmartPartInfo, the tab title falls back to the control's Text.
        ''' </summary>
        Public Overloads Sub Show(ByVal smartPart As Object) Implements IWorkspace.Show
            Show(smartPart, Nothing)
        End Sub

        Public Overloads Sub Show(ByVal smartPart As Object, ByVal smartPartInfo As SmartPartInfo) Implements IWorkspace.Show
            ' The smart part must be a Control; CType throws for anything else.
            Dim part As Control = CType(smartPart, Control)
            Dim page As TabPage = TryCast(part.Parent, TabPage)
            ' A part already on one of this control's tabs reuses that tab. Otherwise it is
            ' wrapped in a new tab, and adding it there removes it from any former parent.
            If page Is Nothing OrElse page.Parent IsNot Me Then
                page = New TabPage
                part.Dock = DockStyle.Fill
                page.Controls.Add(part)
                TabPages.Add(page)
            End If
            ' The title is refreshed on every Show, including for a tab that already exists.
            page.Text = If(smartPartInfo IsNot Nothing, smartPartInfo.Title, part.Text)
            ' Showing always brings the part's tab to the front.
            SelectedTab = page
        End Sub
    End Class

End Namespace
