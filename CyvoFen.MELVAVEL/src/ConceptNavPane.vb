' Shows the active concept as a tree and turns clicks on its nodes into list commands, context
' menus and modal wizards. RefreshTreeView clears and rebuilds the whole tree from
' m_ActiveConcept, storing each data object in its node's Tag. The mouse handlers then branch on
' the exact runtime type of that Tag. Left clicks run named commands on the work item handed in
' through RootWorkItem, right clicks build a fresh context menu whose entries carry the same Tag,
' and double clicks on leaf nodes call the launchers directly. Each launcher loads its object,
' packs it into a variable dictionary for LaunchWizard, and rebuilds the tree when the wizard ends
' with OK.
#Region "Imports..."


Imports TorreTo.Shell.Common

Imports DevComponents.AdvTree
Imports DevComponents.Tree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Interfaces.Extensions
Imports TorreTo.CompositeUI.Extensions
Imports TorreTo.CompositeUI.Collections
Imports TorreTo.CompositeUI.Services
Imports TorreTo.CompositeUI.WinForms.Services
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.CompositeUI.SmartParts

Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards
Imports TorreTo.Shell.Wizard

#End Region


''' <summary>
''' Holds the concept being browsed, the last context menu built for each kind of node, and the work
''' item through which commands and workspaces are reached.
''' </summary>
<SmartPart()> _
Public Class ConceptNavPane


#Region "Data Member List..."
    ''' <summary>
    ''' Member properties
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_ActiveConcept As Concept
    ''' <summary>
    ''' Each menu field keeps the most recently shown menu of its kind, so the next right click on
    ''' that kind can dispose it and its bold font before a replacement is built.
    ''' </summary>
    Private m_ItemMenu As ContextMenuStrip = Nothing
    Private m_ScreenMenu As ContextMenuStrip = Nothing
    Private m_ButtonMenu As ContextMenuStrip = Nothing
    Private m_SiteMenu As ContextMenuStrip = Nothing
    ''' <summary>
    ''' Holds the context menu for Menu data objects, not a general-purpose menu.
    ''' </summary>
    Private m_Menu As ContextMenuStrip = Nothing

    ''' <summary>
    ''' Set only through RootWorkItem. Every Show helper and the Project left-click path dereference
    ''' it, so it must be assigned before the user clicks those nodes, or a NullReferenceException
    ''' follows.
    ''' </summary>
    Dim m_InnerRootWorkItem As WorkItem = Nothing
#End Region

    ''' <summary>
    ''' This is a write-only injection point. Nothing reads it back out of the pane; the value is
    ''' used only by the left-click commands and the startup workspace lookup.
    ''' </summary>
    Public WriteOnly Property RootWorkItem() As WorkItem
        Set(ByVal value As WorkItem)
            m_InnerRootWorkItem = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the concept but does not build the tree. Building waits for the Load event, after the
    ''' image list has been attached.
    ''' </summary>
    Sub New(ByVal Concept As Concept)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_ActiveConcept = Concept
    End Sub

    ''' <summary>
    ''' Swaps the browsed concept and rebuilds at once, so a caller can switch concepts after the
    ''' pane is already shown. Passing Nothing leaves an empty tree titled "No active concept".
    ''' </summary>
    Public Sub SetConcept(ByVal Concept As Concept)
        Me.m_ActiveConcept = Concept
        RefreshTreeView()
    End Sub

#Region "Events..."

#Region "Form..."

    ''' <summary>
    ''' Images are attached before the first rebuild, so the ImageKey strings set during
    ''' RefreshTreeView resolve against the list.
    ''' </summary>
    Private Sub ConceptNavPane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTreeViewImages()
        RefreshTreeView()
    End Sub

    ''' <summary>
    ''' Dispatches first on the mouse button and then on the exact runtime type of the node's Tag.
    ''' Because each test compares GetType with Is, a subclass of a listed type matches no branch.
    ''' Folder nodes tagged with strings, and group nodes whose Tag is Nothing, fall through without
    ''' any action.
    ''' </summary>
    Private Sub tvConcept_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvConcept.NodeMouseClick
        ' Show the item's properties dialog
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.Node.Tag IsNot Nothing Then
                ' For an Item, the item menu is rebuilt from scratch. Entries 0 and 2 carry the
                ' node's Item in their Tag, because the EventHandler overloads of the launchers
                ' read the object back from the clicked menu entry. The separator at index 1 has
                ' no Tag.
                If e.Node.Tag.[GetType]() Is GetType(Item) Then

                    DisposeMenu(m_ItemMenu)
                    m_ItemMenu = New ContextMenuStrip
                    With m_ItemMenu

                        .Items.Add(New ToolStripMenuItem("Manage Item Prices", Wizards.Resources.Items.Images.barcode_48, New EventHandler(AddressOf LaunchItemPriceWizard)))

                        .Items(0).Tag = e.Node.Tag
                        ' Bolding the first entry marks it as the default action, and it matches
                        ' what a double click on the same kind of node does. The new Font created
                        ' here is disposed later by DisposeMenu, which reaches it through
                        ' Items(0).
                        .Items(0).Font = New Drawing.Font(m_ItemMenu.Items(0).Font, FontStyle.Bold)
                        .Items.Add(New ToolStripSeparator)
                        .Items.Add(New ToolStripMenuItem("Manage Item", Wizards.Resources.Items.Images.items_settings_48x48, New EventHandler(AddressOf LaunchItemWizard)))
                        .Items(2).Tag = e.Node.Tag
                        .Show(tvConcept, e.X, e.Y)
                    End With

                ElseIf e.Node.Tag.[GetType]() Is GetType(Site) Then
                    ' The Site, Menu and ScreenButton menus each hold a single bold entry, tagged
                    ' with the node's object.
                    DisposeMenu(m_SiteMenu)
                    m_SiteMenu = New ContextMenuStrip
                    With m_SiteMenu
                        .Items.Add(New ToolStripMenuItem("Manage Site", Wizards.Resources.Sites.Images.sites_settings_48x48, New EventHandler(AddressOf LaunchSiteWizard)))
                        .Items(0).Tag = e.Node.Tag
                        .Items(0).Font = New Drawing.Font(m_SiteMenu.Items(0).Font, FontStyle.Bold)
                        .Show(tvConcept, e.X, e.Y)
                    End With

                ElseIf e.Node.Tag.[GetType]() Is GetType(Menu) Then

                    DisposeMenu(m_Menu)
                    m_Menu = New ContextMenuStrip
                    With m_Menu
                        .Items.Add(New ToolStripMenuItem("Manage Menu", Wizards.Resources.Menu.Images.Menu_48x48, New EventHandler(AddressOf LaunchMenuWizard)))
                        .Items(0).Tag = e.Node.Tag
                        .Items(0).Font = New Drawing.Font(m_Menu.Items(0).Font, FontStyle.Bold)
                        .Show(tvConcept, e.X, e.Y)
                    End With


                ElseIf e.Node.Tag.[GetType]() Is GetType(Screen) Then
                    DisposeMenu(m_ScreenMenu)
                    m_ScreenMenu = New ContextMenuStrip
                    With m_ScreenMenu
                        ' Site screens get only the wizard entry, which is the bold default at
                        ' index 0. Other screens put the designer first and the wizard at index 2
                        ' after a separator, mirroring the double-click choice.
                        If CType(e.Node.Tag, Screen).IsSiteScreen Then
                            .Items.Add(New ToolStripMenuItem("Manage Screen", Wizards.Resources.Screens.Images.Screen_Settings, New EventHandler(AddressOf LaunchScreenWizard)))
                            .Items(0).Tag = e.Node.Tag
                            .Items(0).Font = New Drawing.Font(m_ScreenMenu.Items(0).Font, FontStyle.Bold)
                        Else
                            .Items.Add(New ToolStripMenuItem("Design Screen", Wizards.Resources.Screens.Images.Screen_Pen, New EventHandler(AddressOf LaunchScreenDesigner)))
                            .Items(0).Tag = e.Node.Tag
                            .Items(0).Font = New Drawing.Font(m_ScreenMenu.Items(0).Font, FontStyle.Bold)
                            .Items.Add(New ToolStripSeparator)
                            .Items.Add(New ToolStripMenuItem("Manage Screen", Wizards.Resources.Screens.Images.Screen_Settings, New EventHandler(AddressOf LaunchScreenWizard)))
                            .Items(2).Tag = e.Node.Tag
                        End If
                        .Show(tvConcept, e.X, e.Y)
                    End With

                ElseIf e.Node.Tag.[GetType]() Is GetType(ScreenButton) Then

                    DisposeMenu(m_ButtonMenu)
                    m_ButtonMenu = New ContextMenuStrip
                    With m_ButtonMenu
                        .Items.Add(New ToolStripMenuItem("Manage Button", Wizards.Resources.Buttons.Images.Button_Settings_48x48, New EventHandler(AddressOf LaunchButtonWizard)))
                        .Items(0).Tag = e.Node.Tag
                        .Items(0).Font = New Drawing.Font(m_ButtonMenu.Items(0).Font, FontStyle.Bold)
                        .Show(tvConcept, e.X, e.Y)
                    End With


                ElseIf e.Node.Tag.[GetType]() Is GetType(Project) Then
                    ' Project menus are stored in m_ButtonMenu, the same field the button branch
                    ' uses, so opening either kind disposes whichever of the two was built last.
                    DisposeMenu(m_ButtonMenu)
                    m_ButtonMenu = New ContextMenuStrip
                    With m_ButtonMenu
                        ' The refresh entry uses the EventHandler overload of RefreshTreeView and
                        ' needs no Tag. Only the project-wizard entry at index 2 carries the
                        ' Project.
                        .Items.Add(New ToolStripMenuItem("Refresh Concept", Wizards.Resources.Concept.Images.concept_refresh_48x48, New EventHandler(AddressOf RefreshTreeView)))
                        .Items(0).Font = New Drawing.Font(m_ButtonMenu.Items(0).Font, FontStyle.Bold)
                        .Items.Add(New ToolStripSeparator)
                        .Items.Add(New ToolStripMenuItem("Manage Project", Wizards.Resources.Project.Images.project_settings_48x48, New EventHandler(AddressOf LaunchProjectWizard)))
                        .Items(2).Tag = e.Node.Tag
                        .Show(tvConcept, e.X, e.Y)
                    End With
                ElseIf e.Node.Tag.[GetType]() Is GetType(PriceTierGroup) Then


                ElseIf e.Node.Tag.[GetType]() Is GetType(PriceTier) Then

                End If '        e.Node.Tag.[GetType]  if/elseif section
            End If '   e.Node.Tag IsNot Nothing   if/endif section

        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            If e.Node.Tag IsNot Nothing Then

                ' The parent chain matches how RefreshTreeView nests these nodes: minor category,
                ' major category, the Items group, then the project. Three Parent hops therefore
                ' reach the Project tag. Any change to that nesting must update this cast.
                If e.Node.Tag.[GetType]() Is GetType(MinorCategory) Then
                    ShowItemList(CType(e.Node.Parent.Parent.Parent.Tag, Project).ID, CType(e.Node.Tag, MinorCategory).ID)
                ElseIf e.Node.Tag.[GetType]() Is GetType(Button.ButtonTypes) Then
                    ' Button-type nodes sit two levels below their project: type node, Buttons
                    ' group, then project. Their Tag is a ButtonTypes enum value rather than a
                    ' data object.
                    ShowButtonList(CType(e.Node.Parent.Parent.Tag, Project).ID, e.Node.Tag)
                ElseIf e.Node.Tag.[GetType]() Is GetType(Project) Then
                    ' Runs only when the user setting is on. It shows the startup smart part in
                    ' the explorer workspace of the root work item's own root; otherwise a project
                    ' click does nothing.
                    If UserSettings.ShowTaskListOnStartup Then
                        m_InnerRootWorkItem.RootWorkItem.Workspaces("ExplorerWorkSpace").Show(m_InnerRootWorkItem.RootWorkItem.SmartParts("MELVAVEL.StartupSmartPart"))
                    End If
                ElseIf e.Node.Tag.[GetType]() Is GetType(PriceTierGroup) Then
                    ' The wait cursor stays up until the command call returns, then is reset to
                    ' the default.
                    Me.Cursor = Cursors.WaitCursor
                    ShowItemListForPriceTierGroup(CType(e.Node.Tag, PriceTierGroup).ID)
                    Me.Cursor = Cursors.Default
                ElseIf e.Node.Tag.[GetType]() Is GetType(PriceTier) Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The tier's group ID is read from the PriceTier itself, not from the parent
                    ' node.
                    ShowItemListForPriceTier(CType(e.Node.Tag, PriceTier).ID, CType(e.Node.Tag, PriceTier).PriceTierGroupId)
                    Me.Cursor = Cursors.Default
                ElseIf e.Node.Tag.[GetType]() Is GetType(Site) Then

                ElseIf e.Node.Tag.[GetType]() Is GetType(ItemTagType) Then
                    ShowItemListForItemTagType(CType(e.Node.Tag, ItemTagType).ID)
                ElseIf e.Node.Tag.[GetType]() Is GetType(ItemTag) Then
                    ' ItemTag nodes are direct children of their ItemTagType node, so a single
                    ' Parent hop yields the type ID, which is paired with the tag ID.
                    ShowItemListForItemTag(CType(e.Node.Parent.Tag, ItemTagType).ID, CType(e.Node.Tag, ItemTag).ID)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' GUIDs are sent as strings, and the command name selects the handler registered on the work
    ''' item.
    ''' </summary>
    Private Sub ShowItemList(ByVal ProjectId As Guid, ByVal MinorID As Guid)
        m_InnerRootWorkItem.Commands("SmartPart.ShowItemList").Execute(ProjectId.ToString, MinorID.ToString)
    End Sub

    Private Sub ShowItemListForPriceTierGroup(ByRef PriceTierGroupId As Guid)
        m_InnerRootWorkItem.Commands("SmartPart.ShowItemListForPriceTierGroup").Execute(PriceTierGroupId.ToString)
    End Sub

    Private Sub ShowItemListForPriceTier(ByRef PriceTierId As Guid, ByVal PriceTierGroupId As Guid)
        m_InnerRootWorkItem.Commands("SmartPart.ShowItemListForPriceTier").Execute(PriceTierId.ToString, PriceTierGroupId.ToString)
    End Sub

    Private Sub ShowItemListForItemTagType(ByVal ItemTagTypeId As Guid)
        ' Uses the same command name as ShowItemListForItemTag but passes only the type ID, so a
        ' single-argument call stands for a whole tag type.
        m_InnerRootWorkItem.Commands("SmartPart.ShowItemListForItemTag").Execute(ItemTagTypeId.ToString)
    End Sub
    Private Sub ShowItemListForItemTag(ByVal ItemTagTypeId As Guid, ByVal ItemTagId As Guid)
        m_InnerRootWorkItem.Commands("SmartPart.ShowItemListForItemTag").Execute(ItemTagTypeId.ToString, ItemTagId.ToString)
    End Sub

    Private Sub ShowButtonList(ByVal ProjectId As Guid, ByVal ButtonType As Button.ButtonTypes)
        ' Coupons have their own list command, which takes only the project. Every other button
        ' type goes to the shared button list, with the enum value passed as a second argument.
        If ButtonType = Button.ButtonTypes.Coupon Then
            m_InnerRootWorkItem.Commands("SmartPart.ShowCouponList").Execute(ProjectId.ToString)
        Else
            m_InnerRootWorkItem.Commands("SmartPart.ShowButtonList").Execute(ProjectId.ToString, ButtonType)
        End If

    End Sub

    ''' <summary>
    ''' Reads the first entry's Font before disposing the menu, then disposes that Font as well,
    ''' because every menu built in the click handler sets a new bold Font on entry 0. A Nothing
    ''' menu, as on the first right click of a kind, is skipped. Every menu built here has at least
    ''' one entry, so Items(0) exists.
    ''' </summary>
    Private Sub DisposeMenu(ByVal menu As ContextMenuStrip)
        If menu IsNot Nothing Then
            Dim boldFont As Drawing.Font = menu.Items(0).Font
            menu.Dispose()
            boldFont.Dispose()
        End If
    End Sub

    Private Sub tvConcept_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvConcept.NodeMouseDoubleClick
        ' Only leaf nodes with a Tag react. Nodes that have children are left to the tree's own
        ' expand and collapse handling.
        If e.Node.Tag IsNot Nothing AndAlso e.Node.Nodes.Count = 0 Then
            If e.Node.Tag.[GetType]() Is GetType(Item) Then
                LaunchItemPriceWizard(CType(e.Node.Tag, Item))
            ElseIf e.Node.Tag.[GetType]() Is GetType(Button) Then
            ElseIf e.Node.Tag.[GetType]() Is GetType(Site) Then
                LaunchSiteWizard(CType(e.Node.Tag, Site))
            ElseIf e.Node.Tag.[GetType]() Is GetType(Menu) Then
                LaunchMenuWizard(CType(e.Node.Tag, Menu))
            ElseIf e.Node.Tag.[GetType]() Is GetType(Screen) Then
                ' Uses the same split as the right-click menu: site screens open the wizard, and
                ' all other screens open the designer.
                If CType(e.Node.Tag, Screen).IsSiteScreen Then
                    LaunchScreenWizard(CType(e.Node.Tag, Screen))
                Else
                    LaunchScreenDesigner(CType(e.Node.Tag, Screen))
                End If
            End If
        End If
    End Sub

#End Region

#End Region

#Region "Menu Functions..."
#Region "Node population..."
    Private Sub LoadTreeViewImages()
        Dim TvImages As New ImageList
        ' Every image, including the 48-pixel sources, is shown at 24 by 24, because ImageList
        ' scales each added image to ImageSize. The string keys added here are the ones
        ' RefreshTreeView assigns to ImageKey and SelectedImageKey.
        TvImages.ImageSize = New Size(24, 24)
        TvImages.Images.Add("Project", Wizards.Resources.Project.Images.product_in_proccess_48)
        TvImages.Images.Add("Major", Wizards.Resources.PNG_eVista_48x48.chart_add_48x48)
        TvImages.Images.Add("Minor", Wizards.Resources.PNG_eVista_48x48.chart_48x48)
        TvImages.Images.Add("Items", Wizards.Resources.Items.Images.items_multi_48x48)
        TvImages.Images.Add("Item", Wizards.Resources.Items.Images.barcode_48)
        TvImages.Images.Add("Sites", Wizards.Resources.SiteGroup.Images.SiteGroup_24x24)
        TvImages.Images.Add("Site", Wizards.Resources.Sites.Images.Site_24x24)
        TvImages.Images.Add("Screens", Wizards.Resources.Screens.Images.Screen_Multiple)
        TvImages.Images.Add("Screen", Wizards.Resources.Screens.Images.Screen)
        TvImages.Images.Add("ScreenButtonsMaster", Wizards.Resources.Screens.Images.Screen_Data_24x24)
        TvImages.Images.Add("ScreenTierGroup", Wizards.Resources.Screens.Images.Screen_Data_24x24)
        TvImages.Images.Add("ScreenTier", Wizards.Resources.Screens.Images.Screen_Filter_24x24)
        TvImages.Images.Add("ScreenButtonsTiered", Wizards.Resources.Screens.Images.Screen_Multiple)

        TvImages.Images.Add("Button", Wizards.Resources.Buttons.Images.Button_48x48)
        TvImages.Images.Add("Buttons", Wizards.Resources.Buttons.Images.Button_Multiple_48x48)
        TvImages.Images.Add("SalesButton", Wizards.Resources.ButtonBlue.Button_Blue_48x48)
        TvImages.Images.Add("FunctionButton", Wizards.Resources.ButtonRed.Button_Red_48x48)
        TvImages.Images.Add("ModifierButton", Wizards.Resources.ButtonGreen.Button_Green_48x48)
        TvImages.Images.Add("Coupon", Wizards.Resources.Coupon.Images.coupon_24x24)

        TvImages.Images.Add("PriceTierGroup", Wizards.Resources.PriceTiers.Images.PriceTier_Data_24x24)
        TvImages.Images.Add("PriceTier", Wizards.Resources.PriceTiers.Images.PriceTier_Filter_24x24)

        TvImages.Images.Add("FolderOpen", Wizards.Resources.PNG_eVista_48x48.folder_48x48)
        TvImages.Images.Add("Menu", Wizards.Resources.Menu.Images.Menu_48x48)

        TvImages.Images.Add("ItemTagType", Wizards.Resources.ItemTags.Image.itemtag_settings_48x48)
        TvImages.Images.Add("ItemTag", Wizards.Resources.ItemTags.Image.itemtag_48x48)

        ' Assigning the list replaces any image list the tree already had.
        Me.tvConcept.ImageList = TvImages
    End Sub

    ''' <summary>
    ''' Listener for the refresh command
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RefreshTreeView(ByVal sender As Object, ByVal e As EventArgs)
        ' Adapter with the EventHandler signature, so the "Refresh Concept" menu entry can call
        ' the parameterless rebuild.
        RefreshTreeView()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the active concept, sorted alphabetically
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshTreeView()
        Dim node As TreeNode
        Dim nproject As TreeNode
        Dim ngroup As TreeNode
        Dim ncategory As TreeNode
        Dim nsubcategory As TreeNode
        Dim nscreen As TreeNode
        Dim nsiteg As TreeNode
        Dim nsite As TreeNode
        Dim nptiergroup As TreeNode
        Dim nptier As TreeNode
        Dim nstiergroup As TreeNode
        Dim nstier As TreeNode
        Dim nmenu As TreeNode
        Dim nmscreen As TreeNode
        Dim nexceptions As TreeNode
        Dim nmscreens As TreeNode
        Dim unassignedIds As Object

        Dim nitemtags As TreeNode

        ' Every rebuild starts from an empty collection, so the expansion and selection state of
        ' the old nodes does not carry over to the new ones.
        Dim nodes = tvConcept.Nodes

        ' Clear the node collection
        nodes.Clear()

        ' The top-level order is fixed: Projects, Site Groups, Price Tier Groups, Screen Tier
        ' Groups, Menu Screens, Exceptions, and then Item Tags when that feature is enabled.
        If (m_ActiveConcept IsNot Nothing) Then
            ' Show the concept name at the top of the tree
            expConceptBrowser.TitleText = m_ActiveConcept.Name

            ' Update the treeview, add the projects first
            node = nodes.Add("Projects")
            ' Folder nodes are tagged with plain strings, which no click handler matches, so they
            ' act only as containers.
            node.Tag = "Projects"
            node.ImageKey = "FolderOpen"
            node.SelectedImageKey = "FolderOpen"

            ' Only projects returned by GetActive appear, ordered by name.
            For Each projit As Project In m_ActiveConcept.Projects.GetActive.OrderBy(Function(p1 As Project) p1.Name)

                nproject = node.Nodes.Add(projit.Name)
                nproject.Tag = projit
                nproject.ImageKey = "Project"
                nproject.SelectedImageKey = "Project"

                'project items
                ngroup = nproject.Nodes.Add("Items", "Items")
                ' The Items group has a Nothing Tag, so clicks on it are ignored. Its children
                ' come from the concept's major categories, not from the project, so every project
                ' shows the same category list beneath it.
                ngroup.Tag = Nothing
                ngroup.ImageKey = "Item"
                ngroup.SelectedImageKey = "Item"

                ' Update the treeview, add the major categories, sorted alphabetically
                For Each majit As MajorCategory In m_ActiveConcept.MajorCategories.OrderBy(Function(p1 As MajorCategory) p1.Name)
                    ncategory = ngroup.Nodes.Add(majit.Name, majit.Name)
                    ncategory.Tag = majit
                    ncategory.ImageKey = "Major"
                    ncategory.SelectedImageKey = "Major"
                    For Each subit As MinorCategory In majit.MinorCategories.OrderBy(Function(p1 As MinorCategory) p1.Name)
                        nsubcategory = ncategory.Nodes.Add(subit.Name, subit.Name)
                        nsubcategory.Tag = subit
                        nsubcategory.ImageKey = "Minor"
                        nsubcategory.SelectedImageKey = "Minor"
                        nsubcategory = Nothing
                    Next
                    ncategory = Nothing
                Next
                ngroup = Nothing
                'buttons
                ngroup = nproject.Nodes.Add("Buttons", "Buttons")
                ' The five button-type children are fixed rather than data driven. Their Tags are
                ' ButtonTypes values, which the left-click handler passes to ShowButtonList.
                ' "Modifier Functions" reuses the function-button image.
                ngroup.Tag = Nothing
                ngroup.ImageKey = "Buttons"
                ngroup.SelectedImageKey = "Buttons"

                nscreen = ngroup.Nodes.Add("Sales", "Sales")
                nscreen.Tag = Button.ButtonTypes.Sales
                nscreen.ImageKey = "SalesButton"
                nscreen.SelectedImageKey = "SalesButton"
                nscreen = Nothing

                nscreen = ngroup.Nodes.Add("Modifiers", "Modifiers")
                nscreen.Tag = Button.ButtonTypes.Modifier
                nscreen.ImageKey = "ModifierButton"
                nscreen.SelectedImageKey = "ModifierButton"
                nscreen = Nothing

                nscreen = ngroup.Nodes.Add("Functions", "Functions")
                nscreen.Tag = Button.ButtonTypes.[Function]
                nscreen.ImageKey = "FunctionButton"
                nscreen.SelectedImageKey = "FunctionButton"
                nscreen = Nothing

                nscreen = ngroup.Nodes.Add("Modifier Functions", "Modifier Functions")
                nscreen.Tag = Button.ButtonTypes.ModifierFunction
                nscreen.ImageKey = "FunctionButton"
                nscreen.SelectedImageKey = "FunctionButton"
                nscreen = Nothing

                nscreen = ngroup.Nodes.Add("Coupons", "Coupons")
                nscreen.Tag = Button.ButtonTypes.Coupon
                nscreen.ImageKey = "Coupon"
                nscreen.SelectedImageKey = "Coupon"
                nscreen = Nothing
                ngroup = Nothing

                'screens nodes
                'with screens
                If projit.Screens.Count > 0 Then
                    ' The Screens, Menus and Sites subfolders are added only when the project has
                    ' at least one entry of that kind, unlike Items and Buttons, which always
                    ' appear. These subfolder nodes themselves have no Tag.
                    nmscreens = nproject.Nodes.Add("Screens")
                    nmscreens.ImageKey = "Screens"
                    nmscreens.SelectedImageKey = "Screens"
                    For Each screenit As Screen In projit.Screens.OrderBy(Function(p1 As Screen) p1.Name)
                        nmscreen = nmscreens.Nodes.Add(screenit.Name, screenit.Name)
                        nmscreen.Tag = screenit
                        nmscreen.ImageKey = "Screen"
                        nmscreen.SelectedImageKey = "Screen"
                        nmscreen = Nothing
                    Next
                    nmscreens = Nothing
                End If

                If projit.Menus.Count > 0 Then
                    nmenu = nproject.Nodes.Add("Menus")
                    nmenu.ImageKey = "Menu"
                    nmenu.SelectedImageKey = "Menu"
                    For Each menuit As Menu In projit.Menus.OrderBy(Function(p1 As Menu) p1.Name)
                        nmscreen = nmenu.Nodes.Add(menuit.Name, menuit.Name)
                        nmscreen.Tag = menuit
                        nmscreen.ImageKey = "Menu"
                        nmscreen.SelectedImageKey = "Menu"
                        nmscreen = Nothing
                    Next
                    nmenu = Nothing

                End If




                ' Update the treeview, add the detached sites, sorted alphabetically
                If projit.Sites.Count > 0 Then
                    ' Project sites are listed without a Disabled check, unlike the sites listed
                    ' under site groups below.
                    nsiteg = nproject.Nodes.Add("Sites")
                    nsiteg.ImageKey = "Sites"
                    nsiteg.SelectedImageKey = "Sites"
                    For Each sit As Site In projit.Sites.OrderBy(Function(p1 As Site) p1.Name)
                        nsite = nsiteg.Nodes.Add(sit.Name, sit.Name)
                        nsite.Tag = sit
                        nsite.ImageKey = "Site"
                        nsite.SelectedImageKey = "Site"
                        nsite = Nothing
                    Next
                    nsiteg = Nothing
                End If

                nproject = Nothing

            Next
            node = Nothing


            'add site group node and its children
            nsiteg = nodes.Add("Site Groups")
            nsiteg.Tag = "SiteGroups"
            nsiteg.ImageKey = "FolderOpen"
            nsiteg.SelectedImageKey = "FolderOpen"
            ' Site groups are filtered through GetActive, and inside each group only sites whose
            ' Disabled flag is False are added. A group can therefore appear with no children.
            For Each groupit As SiteGroup In m_ActiveConcept.Groups.GetActive.OrderBy(Function(p1 As SiteGroup) p1.Name)
                nsite = nsiteg.Nodes.Add(groupit.Name)
                nsite.Tag = groupit
                nsite.ImageKey = "Sites"
                nsite.SelectedImageKey = "Sites"

                For Each sit As Site In groupit.Sites.OrderBy(Function(p1 As Site) p1.Name)
                    If sit.Disabled = False Then
                        nmscreen = nsite.Nodes.Add(sit.Name)
                        nmscreen.Tag = sit
                        nmscreen.ImageKey = "Site"
                        nmscreen.SelectedImageKey = "Site"
                        nmscreen = Nothing
                    End If
                Next
                nsite = Nothing
            Next
            nsiteg = Nothing

            'add price tiers node and its children
            nptiergroup = nodes.Add("Price Tier Groups")
            nptiergroup.Tag = "PriceTierGroups"
            nptiergroup.ImageKey = "FolderOpen"
            nptiergroup.SelectedImageKey = "FolderOpen"
            For Each ptiergroupit As PriceTierGroup In m_ActiveConcept.PriceTierGroups.OrderBy(Function(p1 As PriceTierGroup) p1.Name)
                ' Disabled price tier groups are skipped entirely. The tiers of each remaining
                ' group are further filtered through GetActive.
                If Not ptiergroupit.Disabled Then
                    nptier = nptiergroup.Nodes.Add(ptiergroupit.Name)

                    nptier.Tag = ptiergroupit
                    nptier.ImageKey = "PriceTierGroup"
                    nptier.SelectedImageKey = "PriceTierGroup"

                    For Each ptierit As PriceTier In ptiergroupit.PriceTiers.GetActive.OrderBy(Function(p1 As PriceTier) p1.Name)
                        nmscreen = nptier.Nodes.Add(ptierit.Name)
                        nmscreen.Tag = ptierit
                        nmscreen.ImageKey = "PriceTier"
                        nmscreen.SelectedImageKey = "PriceTier"
                        nmscreen = Nothing
                    Next
                    nptier = Nothing
                End If
            Next
            nptiergroup = Nothing

            'add screen tier groups node and its children
            nstiergroup = nodes.Add("Screen Tier Groups")
            nstiergroup.Tag = "ScreenTierGroups"
            nstiergroup.ImageKey = "FolderOpen"
            nstiergroup.SelectedImageKey = "FolderOpen"
            ' Screen tier groups follow the price-tier pattern: disabled groups are skipped and
            ' tiers are filtered by GetActive. Clicks on these nodes match no handler branch.
            For Each stiergroupit As ScreenTierGroup In m_ActiveConcept.ScreenTierGroups.OrderBy(Function(p1 As ScreenTierGroup) p1.Name)
                If Not stiergroupit.Disabled Then
                    nstier = nstiergroup.Nodes.Add(stiergroupit.Name)
                    nstier.Tag = stiergroupit
                    nstier.ImageKey = "ScreenTierGroup"
                    nstier.SelectedImageKey = "ScreenTierGroup"

                    For Each stierit As ScreenTier In stiergroupit.ScreenTiers.GetActive.OrderBy(Function(p1 As ScreenTier) p1.Name)
                        nmscreen = nstier.Nodes.Add(stierit.Name)
                        nmscreen.Tag = stierit
                        nmscreen.ImageKey = "ScreenTier"
                        nmscreen.SelectedImageKey = "ScreenTier"
                        nmscreen = Nothing
                    Next
                    nstier = Nothing
                End If
            Next
            nstiergroup = Nothing


            'add menu screen node and its children
            nmscreens = nodes.Add("Menu Screens")
            nmscreens.Tag = "MenuScreens"
            nmscreens.ImageKey = "FolderOpen"
            nmscreens.SelectedImageKey = "FolderOpen"

            ''using sub menu
            ' Update the treeview, add the screens to this child mode as well
            nscreen = nmscreens.Nodes.Add("Screens")
            nscreen.Tag = "Screens"
            nscreen.ImageKey = "Screen"
            nscreen.SelectedImageKey = "Screen"
            ' Lists every screen of the concept, not per project, sorted by name.
            For Each sc As Screen In m_ActiveConcept.Screens.OrderBy(Function(p1 As Screen) p1.Name)  ' Sorted alphabetically
                nmscreen = nscreen.Nodes.Add(sc.Name)
                nmscreen.Tag = sc
                nmscreen.ImageKey = "Screen"
                nmscreen.SelectedImageKey = "Screen"
                nmscreen = Nothing
            Next
            nscreen = Nothing

            'end submenu

            nmscreens = Nothing

            'add exceptions for exceptions
            ' Update the treeview, add the screens
            nexceptions = nodes.Add("Exceptions")

            ' Collects the distinct IDs of every screen referenced by any menu of the concept.
            Dim AssignedScreens = (From m In m_ActiveConcept.Menus From s In m.Screens Distinct Select s.ID).ToList

            ' Except yields the concept screen IDs absent from that list, and also drops
            ' duplicates. For example, with screens A, B and C and menus that reference A and C,
            ' only B's ID remains.
            unassignedIds = (From s In m_ActiveConcept.Screens Select s.ID).Except(AssignedScreens).ToList
            ' Maps the IDs back to Screen objects sorted by name. If every screen is on some menu,
            ' the Un-Assigned Screens folder is empty but still present.
            Dim nondisplayscreens As List(Of Screen) = (From s In m_ActiveConcept.Screens Where (unassignedIds.Contains(s.ID)) Select s).OrderBy(Function(p1 As Screen) p1.Name).ToList

            nexceptions.Tag = "Exceptions"
            nexceptions.ImageKey = "FolderOpen"
            nexceptions.SelectedImageKey = "FolderOpen"

            'nondisplayscreens
            nscreen = nexceptions.Nodes.Add("Un-Assigned Screens")
            ' This folder is tagged with a string, so clicks on it are ignored. Its children are
            ' ordinary Screen nodes and behave like any other screen node.
            nscreen.Tag = "UnAssignedScreens"
            nscreen.ImageKey = "Screen"
            nscreen.SelectedImageKey = "Screen"
            For Each sc As Screen In nondisplayscreens  ' Sorted alphabetically
                nmscreen = nscreen.Nodes.Add(sc.Name)
                nmscreen.Tag = sc
                nmscreen.ImageKey = "Screen"
                nmscreen.SelectedImageKey = "Screen"
                nmscreen = Nothing
            Next
            nscreen = Nothing
            nexceptions = Nothing

            ' The Item Tags folder is added only when the concept enables item tags.
            If m_ActiveConcept.EnableItemTags Then
                'add item tags
                nitemtags = nodes.Add("Item Tags")
                nitemtags.Tag = "ItemTags"
                nitemtags.ImageKey = "FolderOpen"
                nitemtags.SelectedImageKey = "FolderOpen"
                ' Tag types and tags are ordered by Number rather than by name, and each is
                ' labelled with its NumberName.
                For Each itemtagit As CyvoFen.MELVAVEL.DataObjects.ItemTagType In m_ActiveConcept.ItemTagTypes.OrderBy(Function(p1) p1.Number)
                    nscreen = nitemtags.Nodes.Add(itemtagit.NumberName)
                    nscreen.Tag = itemtagit
                    nscreen.ImageKey = "itemTagType"
                    nscreen.SelectedImageKey = "itemTagType"


                    For Each itemtagii As CyvoFen.MELVAVEL.DataObjects.ItemTag In itemtagit.ItemTags.OrderBy(Function(p1) p1.Number)
                        nmscreen = nscreen.Nodes.Add(itemtagii.NumberName)
                        nmscreen.Tag = itemtagii
                        nmscreen.ImageKey = "itemTag"
                        nmscreen.SelectedImageKey = "itemTag"
                        nmscreen = Nothing

                    Next
                    nscreen = Nothing
                Next
                nitemtags = Nothing
            End If

        Else
            ' No active concept
            expConceptBrowser.TitleText = "No active concept"
        End If
        nodes = Nothing
    End Sub
#End Region

#Region "Wizard launching"

    Private Sub LaunchItemPriceWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Menu-entry overload: the Item is recovered from the clicked ToolStripMenuItem's Tag, and
        ' any other kind of sender is ignored.
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchItemPriceWizard(CType(CType(sender, ToolStripMenuItem).Tag, Item))
        End If
    End Sub

    Private Sub LaunchItemPriceWizard(ByVal ItemToEdit As Item)
        ' Loads the item before the wizard reads it, then opens the price-entry page that matches
        ' the item's PriceType, with PricesOnly set.
        ItemToEdit.Load(True)
        Dim WizardVars As New Dictionary(Of String, Object)
        WizardVars.Add("ItemRef", ItemToEdit)
        WizardVars.Add("PricesOnly", True)


        ' A PriceType without a Case here opens no wizard. The dialog result is not checked, and
        ' the tree is not rebuilt afterwards.
        Select Case ItemToEdit.PriceType
            Case Item.PriceTypes.TieredSingleLevel

                LaunchWizard("Item Wizard", _
                                Wizards.Resources.Items.Images.barcode_48, _
                                GetType(CyvoFen.MELVAVEL.Wizards.ItemEnterPriceTieredSingleLevel), _
                                WizardVars)

            Case Item.PriceTypes.SingleLevel


                LaunchWizard("Item Wizard", _
                                Wizards.Resources.Items.Images.barcode_48, _
                                GetType(CyvoFen.MELVAVEL.Wizards.ItemEnterPriceLeveledSingleTier), _
                                WizardVars)
            Case Item.PriceTypes.Tiered


                LaunchWizard("Item Wizard", _
                                Wizards.Resources.Items.Images.barcode_48, _
                                GetType(CyvoFen.MELVAVEL.Wizards.ItemEnterPriceTierPrices), _
                                WizardVars)
            Case Item.PriceTypes.SinglePriceSingleLevel


                LaunchWizard("Item Wizard", _
                                Wizards.Resources.Items.Images.barcode_48, _
                                GetType(CyvoFen.MELVAVEL.Wizards.ItemEnterPriceSinglePrice), _
                                WizardVars)
            Case Item.PriceTypes.AllLocalPriceOptionsExceptNational

                LaunchWizard("Item Wizard", _
                                Wizards.Resources.Items.Images.barcode_48, _
                                GetType(CyvoFen.MELVAVEL.Wizards.ItemEnterPriceLocallyManaged), _
                                WizardVars)

        End Select


    End Sub

    Private Sub LaunchItemWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchItemWizard(CType(CType(sender, ToolStripMenuItem).Tag, Item))
        End If
    End Sub

    Private Sub LaunchItemWizard(ByVal ItemToEdit As Item)
        ItemToEdit.Load(True)
        Dim WizardVars As New Dictionary(Of String, Object)
        WizardVars.Add("ItemRef", ItemToEdit)

        ' Starts at the name page of the item wizard, without PricesOnly. The tree is rebuilt only
        ' on OK, since names shown in the tree may have changed.
        If LaunchWizard("Item Wizard", _
                        Wizards.Resources.Items.Images.barcode_48, _
                        GetType(CyvoFen.MELVAVEL.Wizards.ItemEnterName), _
                        WizardVars) = Windows.Forms.DialogResult.OK Then

            Me.RefreshTreeView()

        End If
    End Sub


    Private Sub LaunchScreenWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchScreenWizard(CType(CType(sender, ToolStripMenuItem).Tag, Screen))
        End If
    End Sub

    Private Sub LaunchScreenWizard(ByVal ScreenToEdit As Screen)
        ScreenToEdit.Load(True)

        Dim WizardVars As New Dictionary(Of String, Object)
        WizardVars.Add("ScreenRef", ScreenToEdit)

        ' The screen wizard's start page is its name page. A wizard that sets LaunchDesigner also
        ' opens the designer, which is handled inside LaunchWizard.
        If LaunchWizard("Screen Wizard", _
                        Wizards.Resources.Screens.Images.Screen, _
                        GetType(CyvoFen.MELVAVEL.Wizards.ScreenEnterName), _
                        WizardVars) = Windows.Forms.DialogResult.OK Then

            Me.RefreshTreeView()

        End If
    End Sub

    Private Sub LaunchScreenDesigner(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchScreenDesigner(CType(CType(sender, ToolStripMenuItem).Tag, Screen))
        End If
    End Sub

    Private Sub LaunchScreenDesigner(ByVal ScreenToDesign As Screen)
        ScreenToDesign.Load(True)
        ' Opens the designer directly, without a wizard session. Using disposes it once the modal
        ' dialog closes, and the tree is not rebuilt afterwards.
        Using sd As New Wizards.Designers.ScreenDesigner
            With sd

                'Set properties
                .Concept = m_ActiveConcept
                .Screen = ScreenToDesign

                ' Launch the screen designer - model dialog version needed to maintain a pointer to the form
                ' that way we can refrence things on the selected button, i.e. the recipe window and such
                .ShowDialog(Me.ParentForm)
            End With
        End Using
    End Sub


    Private Sub LaunchButtonWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchButtonWizard(CType(CType(sender, ToolStripMenuItem).Tag, ScreenButton))
        End If
    End Sub

    Private Sub LaunchButtonWizard(ByVal ButtonToEdit As ScreenButton)
        ButtonToEdit.Load(True)

        Dim WizardVars As New Dictionary(Of String, Object)
        WizardVars.Add("ScreenButtonRef", ButtonToEdit)
        ' The button wizard also receives EditExisting mode, and the button's ButtonProperties
        ' object under a separate key.
        WizardVars.Add("WizardMode", WizardUtilities.WizardMode.EditExisting)
        WizardVars.Add("ButtonPropertiesRef", ButtonToEdit.ButtonProperties)

        If LaunchWizard("Button Wizard", Wizards.Resources.Buttons.Images.Button_48x48, GetType(CyvoFen.MELVAVEL.Wizards.ButtonItemButtonEnterDescription), WizardVars) = Windows.Forms.DialogResult.OK Then

            Me.RefreshTreeView()

        End If
    End Sub


    Private Sub LaunchSiteWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchSiteWizard(CType(CType(sender, ToolStripMenuItem).Tag, Site))
        End If
    End Sub

    Private Sub LaunchSiteWizard(ByVal SiteToEdit As Site)
        SiteToEdit.Load(True)
        Dim WizardVars As New Dictionary(Of String, Object)
        WizardVars.Add("SiteRef", SiteToEdit)

        ' The site wizard's header uses a different image from the one shown in the site context
        ' menu; on OK, the whole tree is rebuilt.
        If LaunchWizard("Site Wizard", _
                    Wizards.Resources.Sites.Images.store_house_48, _
                        GetType(CyvoFen.MELVAVEL.Wizards.SiteEnterName), _
                        WizardVars) = Windows.Forms.DialogResult.OK Then

            Me.RefreshTreeView()

        End If
    End Sub
    Private Sub LaunchMenuWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchMenuWizard(CType(CType(sender, ToolStripMenuItem).Tag, Menu))
        End If
    End Sub

    Private Sub LaunchMenuWizard(ByVal MenuToEdit As Menu)
        MenuToEdit.Load(True)
        Dim WizardVars As New Dictionary(Of String, Object)
        WizardVars.Add("MenuRef", MenuToEdit)

        If LaunchWizard("Menu Wizard", _
                        Wizards.Resources.Menu.Images.Menu_48x48, _
                        GetType(CyvoFen.MELVAVEL.Wizards.MenuEnterName), _
                        WizardVars) = Windows.Forms.DialogResult.OK Then

            Me.RefreshTreeView()

        End If
    End Sub

    Private Sub LaunchProjectWizard(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            LaunchProjectWizard(CType(CType(sender, ToolStripMenuItem).Tag, Project))
        End If
    End Sub

    Private Sub LaunchProjectWizard(ByVal ProjectToEdit As Project)
        ProjectToEdit.Load(True)
        Dim WizardVars As New Dictionary(Of String, Object)
        WizardVars.Add("ProjectRef", ProjectToEdit)
        ' The project wizard is opened in EditExisting mode. On OK the whole tree is rebuilt,
        ' since project data feeds every level under Projects.
        WizardVars.Add("WizardMode", WizardUtilities.WizardMode.EditExisting)

        If LaunchWizard("Project Wizard", _
                        Wizards.Resources.Project.Images.product_in_proccess_48, _
                        GetType(CyvoFen.MELVAVEL.Wizards.ProjectEnterName), _
                        WizardVars) = Windows.Forms.DialogResult.OK Then

            Me.RefreshTreeView()

        End If

    End Sub

    ''' <summary>
    ''' Shared wizard runner. It returns the wizard's dialog result, or Cancel, the starting value,
    ''' if ShowDialog is never reached.
    ''' </summary>
    Private Function LaunchWizard(ByVal Title As String, _
                          ByVal HeaderImage As Drawing.Image, _
                          ByVal StartPage As System.Type, _
                          ByVal Vars As Generic.Dictionary(Of String, Object)) As DialogResult

        LaunchWizard = DialogResult.Cancel

        Using Wiz As New AeroWizard
            With Wiz
                .Title = Title
                .HeaderImage = HeaderImage

                ' Add variables to the wizard session dictionary
                For Each varname As String In Vars.Keys
                    ' Caller variables are copied key by key into the session before ConceptRef is
                    ' set and before Go is called with the start page.
                    .Frame.WizardSession.Add(varname, Vars(varname))
                Next

                ' Add concept ref if available
                .Frame.SetSession(Of Concept)("ConceptRef", m_ActiveConcept)

                ' Launch the wizard
                .Frame.Go(StartPage)
                ' The owner here is Functions.ParentForm, while the designer opened below uses
                ' Me.ParentForm.
                LaunchWizard = .ShowDialog(Functions.ParentForm)

                ' After the wizard closes, a True LaunchDesigner session value opens the screen
                ' designer for the Screen stored under ScreenRef. This check does not depend on
                ' the dialog result.
                If .Frame.WizardSession("LaunchDesigner") = True Then
                    Using sd As New Wizards.Designers.ScreenDesigner
                        With sd
                            'Set properties
                            .Concept = m_ActiveConcept

                            ' get the screen. The screen was changed inside of the wizard and the reference passed back
                            .Screen = Wiz.Frame.GetSession(Of Screen)("ScreenRef")

                            ' Launch the screen designer - model dialog version needed to maintain a pointer to the form
                            ' that way we can refrence things on the selected button, i.e. the recipe window and such
                            .ShowDialog(Me.ParentForm)
                        End With
                    End Using
                End If

            End With
        End Using
    End Function
#End Region
#End Region



End Class
