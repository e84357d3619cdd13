' Builds the wizard side of the application's user interface when this work item runs, and handles
' the deployment commands. OnRunStarted calls one ExtendFor method per area. Each one adds command
' objects to Commands under string keys, then adds a CommandListButton to the TaskList extension
' site. Its LinkClicked handler turns the clicked link, or the button itself, back into one of
' those keys and executes it. ExtendWorkspaces runs last and builds a startup smart part whose
' entries execute the same keys. The injected concept service is shared state: OnRunStarted, the
' deployment task list, the startup list and the deployment handlers all read its CurrentConcept,
' so it must be set before the run starts.
#Region " Imports "

Imports System.Drawing

Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands

Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Imports Cyvofen.MELVAVEL.DataObjects


#End Region

Public Class WizardWorkItem : Inherits WorkItem


#Region " Members "

    ''' <summary>
    ''' Child work item created, added and run by ExtendForDeployment; this reference keeps it for
    ''' the life of this work item.
    ''' </summary>
    Private m_DeploymentExtender As Wizards.Deployment.ModuleExtender

    ''' <summary>
    ''' Set once in OnRunStarted from the workspace named ExplorerWorkSpace. ExtendWorkspaces and
    ''' GoMenuItemClicked look that workspace up by name each time they need it.
    ''' </summary>
    Private m_WorkSpace As SmartParts.IWorkspace = Nothing

    ''' <summary>
    ''' Filled in by the CurrentConceptService setter through service injection, and Nothing until
    ''' then. Its CurrentConcept can itself be Nothing, so the code below tests it before reading
    ''' concept flags.
    ''' </summary>
    Private m_CurrentConceptService As ConceptService = Nothing

    ''' <summary>
    ''' Created in ExtendWorkspaces and shown again on demand by GoMenuItemClicked. It stays Nothing
    ''' until ExtendWorkspaces has run.
    ''' </summary>
    Private m_StartupSmartPart As StartupSmartPart = Nothing

#End Region

    ''' <summary>
    ''' The constructor does no setup of its own. All registration waits for OnRunStarted, where the
    ''' injected concept service is read.
    ''' </summary>
    Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Registers the button wizard commands first, then the task entry whose links name those same
    ''' keys.
    ''' </summary>
    Private Sub ExtendForButtons()

        ExtendButtonCommands()

        ExtendButtonTasks()

    End Sub

    ''' <summary>
    ''' Adds seven ButtonWizardCommand instances, each told apart by its first argument and stored
    ''' under the key in the second. Only Wizard.Buttons, .Add and .Modify are reached from the task
    ''' list. The Sales, Modifiers, Functions and ModifierFunctions keys are executed from startup
    ''' smart part entries added in ExtendWorkspaces.
    ''' </summary>
    Private Sub ExtendButtonCommands()

        Me.Commands.Add(New ButtonWizardCommand("LaunchButtonWizard", Me), "Wizard.Buttons")
        Me.Commands.Add(New ButtonWizardCommand("LaunchButtonWizardModify", Me), "Wizard.Buttons.Modify")
        Me.Commands.Add(New ButtonWizardCommand("LaunchButtonWizardAdd", Me), "Wizard.Buttons.Add")

        Me.Commands.Add(New ButtonWizardCommand("LaunchSalesButtonWizard", Me), "Wizard.Buttons.Sales")
        Me.Commands.Add(New ButtonWizardCommand("LaunchModifiersButtonWizard", Me), "Wizard.Buttons.Modifiers")
        Me.Commands.Add(New ButtonWizardCommand("LaunchFunctionsButtonWizard", Me), "Wizard.Buttons.Functions")
        Me.Commands.Add(New ButtonWizardCommand("LaunchModifierFunctionsButtonWizard", Me), "Wizard.Buttons.ModifierFunctions")

    End Sub

    Private Sub ExtendButtonTasks()

        ' ButtonTask_Click falls back to this button's Name as a command key when the header is
        ' clicked. That name therefore has to match a key registered in ExtendButtonCommands, here
        ' Wizard.Buttons.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Buttons", "Wizard.Buttons"))
            AddHandler .LinkClicked, AddressOf ButtonTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_48x48
            ' The link text comes from a shared resource format string with "button" inserted. The
            ' second argument is the command key that comes back to the handler as e.Value.
            .SubItems.Add(New CommandListButton.CommandListLink(String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.TaskAddObject, "button"), "Wizard.Buttons.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink(String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.TaskManageObject, "button"), "Wizard.Buttons.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' An empty e.Value means the header was clicked, so the button's Name is used as the key;
    ''' otherwise the link's own key is executed. For example, the manage link delivers
    ''' Wizard.Buttons.Modify, which runs the ButtonWizardCommand built with
    ''' LaunchButtonWizardModify.
    ''' </summary>
    Private Sub ButtonTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Concepts have no separate command step here; ConceptExtendTasks registers both the commands
    ''' and the task entry.
    ''' </summary>
    Private Sub ExtendForConcept()

        ConceptExtendTasks()

    End Sub

    ''' <summary>
    ''' Three ConceptCommands are keyed Wizard.Concepts, Wizard.Concepts.Manage and
    ''' Wizard.Concepts.Add. The startup entry "Define the Restaurant Concept" also executes the
    ''' root key.
    ''' </summary>
    Private Sub ConceptExtendTasks()

        Me.Commands.Add(New ConceptCommands("Concepts", Me), "Wizard.Concepts")
        Me.Commands.Add(New ConceptCommands("Concepts.Manage", Me), "Wizard.Concepts.Manage")
        Me.Commands.Add(New ConceptCommands("Concepts.Add", Me), "Wizard.Concepts.Add")

        ' Unlike the button and comp entries, the link captions below are literal strings, not
        ' formatted resource text.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Restaurant Concepts", "Wizard.Concepts"))
            AddHandler .LinkClicked, AddressOf TaskConcepts_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.Concept.Images.TaskImage
            .SubItems.Add(New CommandListButton.CommandListLink("Add a restaurant concept", "Wizard.Concepts.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a restaurant concept", "Wizard.Concepts.Manage"))
        End With

    End Sub

    ''' <summary>
    ''' Same dispatch as the other task handlers. Clicking the "Restaurant Concepts" header gives an
    ''' empty value and runs Wizard.Concepts; the add link runs Wizard.Concepts.Add.
    ''' </summary>
    Private Sub TaskConcepts_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Commands are registered before the task entry, whose links refer to them by key.
    ''' </summary>
    Private Sub ExtendForCoupon()

        ExtendCouponCommands()

        ExtendCouponTasks()

    End Sub

    ''' <summary>
    ''' These three keys are the only ones the comp task entry and the "Comps" startup entry refer
    ''' to.
    ''' </summary>
    Private Sub ExtendCouponCommands()

        Me.Commands.Add(New CouponWizardCommand("LaunchCouponWizard", Me), "Wizard.Coupon")
        Me.Commands.Add(New CouponWizardCommand("LaunchCouponWizardModify", Me), "Wizard.Coupon.Modify")
        Me.Commands.Add(New CouponWizardCommand("LaunchCouponWizardAdd", Me), "Wizard.Coupon.Add")

    End Sub

    Private Sub ExtendCouponTasks()

        ' The caption reads "Comps" while the command keys say Coupon. The sub-links insert "comp"
        ' into the shared add and manage format strings.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Comps", "Wizard.Coupon"))
            AddHandler .LinkClicked, AddressOf CouponTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_48x48
            .SubItems.Add(New CommandListButton.CommandListLink(String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.TaskAddObject, "comp"), "Wizard.Coupon.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink(String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.TaskManageObject, "comp"), "Wizard.Coupon.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' Header clicks run Wizard.Coupon through the button's Name; the link clicks run
    ''' Wizard.Coupon.Add or Wizard.Coupon.Modify.
    ''' </summary>
    Private Sub CouponTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' For Deployments
    ''' </summary>
    Private Sub ExtendForDeployment()
        ' Creates the deployment module extender, adds it to this work item's WorkItems collection
        ' and then calls Run on it. This path differs from ExtendForDeployments, which only
        ' registers a command and a task entry.
        m_DeploymentExtender = New CyvoFen.MELVAVEL.Wizards.Deployment.ModuleExtender
        Me.WorkItems.Add(m_DeploymentExtender)
        m_DeploymentExtender.Run()

    End Sub

    ''' <summary>
    ''' Launches the Deploy by Site Wizard in single site mode
    ''' </summary>
    <CommandHandler("Wizard.Deployments.Site")> _
    Public Sub DeployBySite(ByVal sender As Object, ByVal e As EventArgs)
        ' Opens the deployment wizard for single sites as a modal dialog; the Using block disposes
        ' it once ShowDialog returns. Session values are seeded before the first page is chosen,
        ' so whichever page opens first can read them.
        Using wizard As New TorreTo.Shell.Wizard.AeroWizard
            Dim DeploymentLaunched As Boolean = False

            wizard.Title = "Deployment"
            wizard.HeaderImage = Cyvofen.MELVAVEL.Wizards.Resources.Sites.Images.Site_World_24x24
            With wizard.Frame


                ' Captures the concept as it is at launch, which may be Nothing when no concept
                ' exists yet; the prerequisite page then offers to add one.
                .WizardSession("ConceptRef") = m_CurrentConceptService.CurrentConcept
                ' The session holds a page Type, not a page instance, for the step after site
                ' association.
                .WizardSession("AssociateSiteNextPage") = GetType(Wizards.Deployment.DeploymentSelectExportMethod)
                .WizardSession("AssociateSiteMode") = True
                ' The site path records the target as "MultiSite"; DeployBySiteGroup records
                ' "SiteGroup" under the same key.
                .WizardSession("DeployTo") = "MultiSite"
                ' ValidateDeploymentPrerequisites returns Nothing rather than an empty list when
                ' nothing is missing, and the test on the next line depends on that.
                .WizardSession("DeploymentPrerequisites") = Me.ValidateDeploymentPrerequisites
                If .WizardSession.Item("DeploymentPrerequisites") Is Nothing Then
                    ' With no missing prerequisites the wizard opens directly on site selection.
                    ' The title is set after Go because CurrentPage is the page Go has just
                    ' opened.
                    .Go(GetType(Wizards.Deployment.DeploymentSelectSites))
                    .CurrentPage.Title = "Select the site to deploy"
                Else
                    ' Otherwise the prerequisite page opens first, and its Next leads to
                    ' SiteSelectSite. MustValidateForm is set on this page.
                    .Go(GetType(Wizards.Deployment.DeploymentSelectPrerequisite))
                    With .CurrentPage
                        .Title = "Deployment Prerequisites: You must complete the following prerequisite steps prior to deployment."
                        .NextPage = GetType(Wizards.SiteSelectSite)
                        .MustValidateForm = True
                        ' The flag is set only on this branch. The reload after the dialog
                        ' therefore runs only when the prerequisite page was shown.
                        DeploymentLaunched = True
                    End With
                End If
            End With
            ' ShowDialog blocks until the wizard closes, so the concept checks below see its
            ' effects.
            wizard.ShowDialog()
            ' This reads the service after the dialog closes, so it tests whatever concept the
            ' service holds then, not the value stored in ConceptRef at launch.
            If m_CurrentConceptService.CurrentConcept IsNot Nothing Then

                If DeploymentLaunched Then
                    ' See if any sites got added
                    m_CurrentConceptService.CurrentConcept.Load(False)
                    ' Put the current (modified) concept back in the current concept service.
                    m_CurrentConceptService.CurrentConcept = m_CurrentConceptService.CurrentConcept
                End If

            End If
        End Using
    End Sub


    ''' <summary>
    ''' Launches the Deploy by Site Group Wizard in single site group mode
    ''' </summary>
    <CommandHandler("Wizard.Deployments.SiteGroup")> _
    Public Sub DeployBySiteGroup(ByVal sender As Object, ByVal e As EventArgs)
        ' Works like DeployBySite with group values: a site group header image, the
        ' AssociateSiteGroupNextPage key, DeployTo set to "SiteGroup", and site group selection as
        ' the first page.
        Using wizard As New TorreTo.Shell.Wizard.AeroWizard
            Dim DeploymentLaunched As Boolean = False
            wizard.Title = "Deployment"
            wizard.HeaderImage = Cyvofen.MELVAVEL.Wizards.Resources.SiteGroup.Images.SiteGroup_World_24x24
            With wizard.Frame

                .WizardSession("ConceptRef") = m_CurrentConceptService.CurrentConcept
                .WizardSession("AssociateSiteGroupNextPage") = GetType(Wizards.Deployment.DeploymentSelectExportMethod)
                .WizardSession("AssociateSiteMode") = True
                ' This value tells the group path apart from the site path, which stores
                ' "MultiSite" under the same key.
                .WizardSession("DeployTo") = "SiteGroup"
                .WizardSession("DeploymentPrerequisites") = Me.ValidateDeploymentPrerequisites
                ' A Nothing prerequisite list means the concept exists and has at least one site,
                ' so group selection can open directly.
                If .WizardSession.Item("DeploymentPrerequisites") Is Nothing Then
                    .Go(GetType(Wizards.Deployment.DeploymentSelectSiteGroups))
                    .CurrentPage.Title = "Select the site group to deploy"
                Else
                    .Go(GetType(Wizards.Deployment.DeploymentSelectPrerequisite))
                    With .CurrentPage
                        .Title = "Deployment Prerequisites: You must complete the following prerequisite steps prior to deployment."
                        ' After the prerequisite steps the wizard continues to site group
                        ' selection.
                        .NextPage = GetType(Wizards.Deployment.DeploymentSelectSiteGroups)
                        .MustValidateForm = True
                        DeploymentLaunched = True
                    End With
                End If
            End With
            ' Modal; execution resumes here only after the wizard is closed.
            wizard.ShowDialog()
            If m_CurrentConceptService.CurrentConcept IsNot Nothing Then
                ' The concept is reloaded with Load(False) and handed back to the service only
                ' when the prerequisite page was shown.
                If DeploymentLaunched Then
                    ' See if any sites got added
                    m_CurrentConceptService.CurrentConcept.Load(False)
                    ' Put the current (modified) concept back in the current concept service.
                    m_CurrentConceptService.CurrentConcept = m_CurrentConceptService.CurrentConcept

                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Launches the DIFS Monitor webbrowser
    ''' </summary>
    <CommandHandler("Wizard.Deployments.DIFSStatus")> _
    Public Sub LaunchDIFSStatus(ByVal sender As Object, ByVal e As EventArgs)
        ' Shows the DIFS job manager page in a modal web page dialog for the current concept, with
        ' the address taken from DIFSJobManagerURL. The links that reach this command are added
        ' only when the concept is DIFS enabled and that URL is not blank, checked when the task
        ' list and the startup list are built.
        Using wbrDIFSMonitor As New Wizards.Designers.WebPage
            wbrDIFSMonitor.Concept = m_CurrentConceptService.CurrentConcept
            wbrDIFSMonitor.DisplayURL = m_CurrentConceptService.CurrentConcept.DIFSJobManagerURL
            wbrDIFSMonitor.Title = "CyvoFen DIFS Job Management"
            wbrDIFSMonitor.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Builds one command button for each missing deployment prerequisite. Example: a concept with
    ''' zero sites gives a single "site.add" button; no concept at all gives two, "concept.add"
    ''' first and then "site.add". When nothing is missing the method returns Nothing, not an empty
    ''' list.
    ''' </summary>
    Public Function ValidateDeploymentPrerequisites() As List(Of TorreTo.Shell.CommandButton)

        Dim prerequisitesList As List(Of TorreTo.Shell.CommandButton) = New List(Of TorreTo.Shell.CommandButton)

        Dim MissingConcept As Boolean = False
        Dim MissingSite As Boolean = False

        ' Without a concept there can be no sites to count, so both flags are set; otherwise the
        ' site flag is just a zero-count test.
        If m_CurrentConceptService.CurrentConcept Is Nothing Then
            MissingConcept = True
            MissingSite = True
        Else
            MissingSite = m_CurrentConceptService.CurrentConcept.Sites.Count = 0
        End If
        ' Check if Concept Exists
        ' If not provide a wizard button to add one.
        If MissingConcept Then
            ' The button id is "concept.add", its caption is the resource text with "REQUIRED: "
            ' in front, and it opens the ConceptEnterName page.
            prerequisitesList.Add(Wizards.WizardUtilities.CreateCommandButton("concept.add", _
                                                    "REQUIRED: " & Wizards.Resources.Concept.Text.ConceptSelectAction_CmdAddText, _
                                                    Wizards.Resources.Concept.Text.ConceptSelectAction_CmdAddDescription, _
                                                    GetType(Wizards.ConceptEnterName), _
                                                    Wizards.Resources.Concept.Images.concept_add_48x48))

        End If
        ' Check if site has more than 0
        ' If not provide a wizard button to add one
        If MissingSite Then

            ' The button id is "site.add" and it opens SiteSelectCreateAction. It is added even
            ' when the concept button was also added, because a missing concept implies a missing
            ' site.
            prerequisitesList.Add(Wizards.WizardUtilities.CreateCommandButton("site.add", _
                                                    "REQUIRED: Add a site", _
                                                    "At least one site must exist in your concept.", GetType(Wizards.SiteSelectCreateAction), Wizards.Resources.Sites.Images.sites_add_48x48))
        End If

        ' An empty list becomes Nothing, so callers test Is Nothing instead of Count.
        If prerequisitesList.Count = 0 Then
            prerequisitesList = Nothing

        End If


        Return prerequisitesList
    End Function

    ''' <summary>
    ''' Registers the three project commands, then the task entry linking to them.
    ''' </summary>
    Private Sub ExtendForProjects()

        ExtendProjectCommands()

        ExtendProjectTasks()

    End Sub

    ''' <summary>
    ''' The keys are Wizard.Projects, Wizard.Projects.Modify and Wizard.Projects.Add. The root key
    ''' is also used by the startup entry "Create Projects to Organize your Offering(s)".
    ''' </summary>
    Private Sub ExtendProjectCommands()

        Me.Commands.Add(New ProjectWizardCommand("LaunchProjectWizard", Me), "Wizard.Projects")
        Me.Commands.Add(New ProjectWizardCommand("LaunchProjectWizardModify", Me), "Wizard.Projects.Modify")
        Me.Commands.Add(New ProjectWizardCommand("LaunchProjectWizardAdd", Me), "Wizard.Projects.Add")

    End Sub

    Private Sub ExtendProjectTasks()

        ' The header's Name serves as the fallback key Wizard.Projects. The sub-link captions are
        ' literal strings.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Projects", "Wizard.Projects"))
            AddHandler .LinkClicked, AddressOf ProjectTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.Project.Images.product_in_proccess_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a project", "Wizard.Projects.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a project", "Wizard.Projects.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' Example: the "Add a project" link delivers Wizard.Projects.Add and runs the
    ''' ProjectWizardCommand built with LaunchProjectWizardAdd.
    ''' </summary>
    Private Sub ProjectTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Handles the deployment task list, separate from ExtendForDeployment, which runs the
    ''' deployment module extender.
    ''' </summary>
    Private Sub ExtendForDeployments()
        ExtendDeploymentCommands()

        ExtendDeploymentTasks()

    End Sub


    Private Sub ExtendDeploymentCommands()
        ' This key is just "Deployments", without the Wizard prefix, and it also serves as the
        ' task header's Name for header clicks.
        Me.Commands.Add(New DeploymentWizardCommand("LaunchDeploymentWizard", Me), "Deployments")
    End Sub

    Private Sub ExtendDeploymentTasks()

        ' The sub-link keys are not added to Commands here. The CommandHandler attributes on
        ' DeployBySite, DeployBySiteGroup and LaunchDIFSStatus bind those methods to these keys.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Deployments", "Deployments"))
            AddHandler .LinkClicked, AddressOf DeploymentTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.SiteGroup.Images.group_search_48x48
            .SubItems.Add(New CommandListButton.CommandListLink("Deploy Sites", "Wizard.Deployments.Site"))
            .SubItems.Add(New CommandListButton.CommandListLink("Deploy Site Group", "Wizard.Deployments.SiteGroup"))
            ' The monitor link appears only if a concept is loaded, DIFSEnabled is true and the
            ' trimmed URL is not empty. For example, a URL of "   " trims to empty and adds no
            ' link. The test runs once, while the entry is built.
            If m_CurrentConceptService.CurrentConcept IsNot Nothing Then
                If m_CurrentConceptService.CurrentConcept.DIFSEnabled Then
                    If m_CurrentConceptService.CurrentConcept.DIFSJobManagerURL.Trim <> String.Empty Then
                        .SubItems.Add(New CommandListButton.CommandListLink("Monitor Deployment Status", "Wizard.Deployments.DIFSStatus"))
                    End If
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' A header click runs the Deployments command through the button's Name; the sub-links run the
    ''' attribute-bound handlers, such as Wizard.Deployments.SiteGroup for DeployBySiteGroup.
    ''' </summary>
    Private Sub DeploymentTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Registers the discount tier commands, then their task entry.
    ''' </summary>
    Private Sub ExtendForDiscountTiers()

        ExtendDiscountTierCommands()

        ExtendDiscountTierTasks()

    End Sub

    Private Sub ExtendDiscountTierCommands()

        ' For Discount Tier Groups
        Me.Commands.Add(New DiscountTierWizardCommand("LaunchDiscountTiersWizard", Me), "Wizard.DiscountTiers")
        ' Discount tiers use Create, not Add, for the new-record key, and the task link below must
        ' use the same word.
        Me.Commands.Add(New DiscountTierWizardCommand("LaunchDiscountTiersWizardCreate", Me), "Wizard.DiscountTiers.Create")
        Me.Commands.Add(New DiscountTierWizardCommand("LaunchDiscountTiersWizardModify", Me), "Wizard.DiscountTiers.Modify")

    End Sub

    Private Sub ExtendDiscountTierTasks()

        ' Register the task list under WorkSpaceTasks list wit the new Item Tag Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Discount Tiers", "Wizard.DiscountTiers"))
            ' The header's Name is the fallback key Wizard.DiscountTiers, which is also what the
            ' "Discount Tiers" startup entry executes.
            AddHandler .LinkClicked, AddressOf DiscountTierTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.Discounts.Images.coin_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a discount tier", "Wizard.DiscountTiers.Create"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a discount tier", "Wizard.DiscountTiers.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' Example: "Add a discount tier" delivers Wizard.DiscountTiers.Create and runs the command
    ''' built with LaunchDiscountTiersWizardCreate.
    ''' </summary>
    Private Sub DiscountTierTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Called from OnRunStarted only when the current concept has EnableItemTags set; without that
    ''' neither these commands nor the task entry exist.
    ''' </summary>
    Private Sub ExtendForItemTags()

        ExtendItemTagCommands()

        ExtendItemTagTasks()

    End Sub

    Private Sub ExtendItemTagCommands()

        ' For Item Tags
        Me.Commands.Add(New ItemTagWizardCommand("LaunchItemTagsWizard", Me), "Wizard.ItemTags")
        ' Tag management has no Add key; the root and Modify keys both go to ItemTagWizardCommand.
        Me.Commands.Add(New ItemTagWizardCommand("LaunchItemTagsWizardModify", Me), "Wizard.ItemTags.Modify")

        ' For Item Tag Items
        Me.Commands.Add(New ItemTagWizardCommand("LaunchItemTagItemsWizardModify", Me), "Wizard.ItemTagItems.Modify")

    End Sub

    Private Sub ExtendItemTagTasks()

        ' Register the task list under WorkSpaceTasks list wit the new Item Tag Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Item Tags", "Wizard.ItemTags"))
            ' The two links lead to different key families: Wizard.ItemTags.Modify for managing
            ' tags and Wizard.ItemTagItems.Modify for assigning them.
            AddHandler .LinkClicked, AddressOf ItemTagTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_48x48
            .SubItems.Add(New CommandListButton.CommandListLink("Manage item tags", "Wizard.ItemTags.Modify"))
            .SubItems.Add(New CommandListButton.CommandListLink("Assign item tags", "Wizard.ItemTagItems.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' A header click runs Wizard.ItemTags; the "Assign item tags" link runs
    ''' Wizard.ItemTagItems.Modify.
    ''' </summary>
    Private Sub ItemTagTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub


    ''' <summary>
    ''' Registers the item commands, then the item task entry.
    ''' </summary>
    Private Sub ExtendForItems()

        ExtendItemCommands()

        ExtendItemTasks()

    End Sub

    ''' <summary>
    ''' The root key Wizard.Items is also used by the "Create Items" startup entry.
    ''' </summary>
    Private Sub ExtendItemCommands()

        Me.Commands.Add(New ItemWizardCommand("LaunchItemWizard", Me), "Wizard.Items")
        Me.Commands.Add(New ItemWizardCommand("LaunchItemWizardAdd", Me), "Wizard.Items.Add")
        Me.Commands.Add(New ItemWizardCommand("LaunchItemWizardModify", Me), "Wizard.Items.Modify")

    End Sub

    Private Sub ExtendItemTasks()

        ' The header's Name supplies Wizard.Items for header clicks; the sub-links supply Add and
        ' Modify.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Items", "Wizard.Items"))
            AddHandler .LinkClicked, AddressOf ItemTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.Items.Images.barcode_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add an item", "Wizard.Items.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage an item", "Wizard.Items.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' Example: "Manage an item" delivers Wizard.Items.Modify and runs the ItemWizardCommand built
    ''' with LaunchItemWizardModify.
    ''' </summary>
    Private Sub ItemTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Registers the language commands, then their task entry.
    ''' </summary>
    Private Sub ExtendForLanguages()
        ExtendLanguageCommands()

        ExtendLanguageTasks()

    End Sub

    Private Sub ExtendLanguageCommands()

        ' For Languages
        Me.Commands.Add(New LanguageWizardCommand("LaunchLanguagesWizard", Me), "Wizard.Languages")
        ' Languages use Create for the new-record key, matching the "Add a language" link below.
        Me.Commands.Add(New LanguageWizardCommand("LaunchLanguagesWizardModify", Me), "Wizard.Languages.Modify")
        Me.Commands.Add(New LanguageWizardCommand("LaunchLanguagesWizardCreate", Me), "Wizard.Languages.Create")

    End Sub

    Private Sub ExtendLanguageTasks()

        ' Register the task list under WorkSpaceTasks list wit the new Language Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Languages", "Wizard.Languages"))
            ' The header falls back to Wizard.Languages, which is also executed by the "Languages"
            ' startup entry.
            AddHandler .LinkClicked, AddressOf LanguageTask_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.Languages.Image.language_48x48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a language", "Wizard.Languages.Create"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a language", "Wizard.Languages.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' "Add a language" delivers Wizard.Languages.Create; a header click runs Wizard.Languages.
    ''' </summary>
    Private Sub LanguageTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Registers the menu commands, then the menu task entry.
    ''' </summary>
    Private Sub ExtendForMenus()

        ExtendMenuCommands()

        ExtendMenuTasks()

    End Sub

    Private Sub ExtendMenuCommands()

        ' The root key Wizard.Menu is also the target of the "Organize Screens into Menus" startup
        ' entry.
        Me.Commands.Add(New MenuWizardCommand("LaunchMenuWizard", Me), "Wizard.Menu")
        Me.Commands.Add(New MenuWizardCommand("LaunchMenuWizardModify", Me), "Wizard.Menu.Modify")
        Me.Commands.Add(New MenuWizardCommand("LaunchMenuWizardAdd", Me), "Wizard.Menu.Add")

    End Sub

    Private Sub ExtendMenuTasks()

        ' Unlike several other entries, the image path starts at Wizards rather than the full root
        ' namespace, and resolves through the imported namespaces.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Menus", "Wizard.Menu"))
            AddHandler .LinkClicked, AddressOf MenuTask_Click
            .Image = Wizards.Resources.Menu.Images.Menu_48x48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a menu", "Wizard.Menu.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a menu", "Wizard.Menu.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' Header clicks run Wizard.Menu; "Add a menu" runs Wizard.Menu.Add.
    ''' </summary>
    Private Sub MenuTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub


    ''' <summary>
    ''' Registers the modifier group commands, then their task entry.
    ''' </summary>
    Private Sub ExtendForModifierGroups()

        ExtendModifierGroupCommands()

        ExtendModifierGroupTasks()

    End Sub

    Private Sub ExtendModifierGroupCommands()

        ' The root key Wizard.ModifierGroup is also the target of the "Put Modifier Buttons into
        ' Groups" startup entry.
        Me.Commands.Add(New ModifierGroupWizardCommand("LaunchModifierGroupWizard", Me), "Wizard.ModifierGroup")
        Me.Commands.Add(New ModifierGroupWizardCommand("LaunchModifierGroupWizardModify", Me), "Wizard.ModifierGroup.Modify")
        Me.Commands.Add(New ModifierGroupWizardCommand("LaunchModifierGroupWizardAdd", Me), "Wizard.ModifierGroup.Add")

    End Sub

    Private Sub ExtendModifierGroupTasks()

        ' The header's Name supplies Wizard.ModifierGroup when no sub-link value is given.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Modifier Groups", "Wizard.ModifierGroup"))
            AddHandler .LinkClicked, AddressOf ModifierGroupTask_Click
            .Image = Wizards.Resources.ModifierGroup.Images.Modifier_48x48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a modifier group", "Wizard.ModifierGroup.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a modifier group", "Wizard.ModifierGroup.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' Example: "Manage a modifier group" delivers Wizard.ModifierGroup.Modify.
    ''' </summary>
    Private Sub ModifierGroupTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub


    ''' <summary>
    ''' Registers the multiple record change commands, then their task entry.
    ''' </summary>
    Private Sub ExtendForMultiRecordChange()

        ExtendMultiRecordChangeCommands()

        ExtendMultiRecordChangeTasks()

    End Sub

    Private Sub ExtendMultiRecordChangeCommands()

        ' For Multi Record Change
        Me.Commands.Add(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizard", Me), "Wizard.MultiRecordChange")
        ' The sub-keys name the record kind, Items or Buttons, instead of the add and modify pair
        ' used elsewhere.
        Me.Commands.Add(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardItems", Me), "Wizard.MultiRecordChange.Items")
        Me.Commands.Add(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardButtons", Me), "Wizard.MultiRecordChange.Buttons")

    End Sub

    Private Sub ExtendMultiRecordChangeTasks()

        ' Register the task list under WorkSpaceTasks list wit the new Multi Record Change Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Multiple Record Change", "Wizard.MultiRecordChange"))
            AddHandler .LinkClicked, AddressOf MultiRecordChangeTask_Click
            ' The image comes from this project's own My.Resources, not from the wizard resource
            ' classes used by the other entries.
            .Image = My.Resources.MultiRecordChange_48
            .SubItems.Add(New CommandListButton.CommandListLink("Modify Multiple Items", "Wizard.MultiRecordChange.Items"))
            .SubItems.Add(New CommandListButton.CommandListLink("Modify Multiple Buttons ", "Wizard.MultiRecordChange.Buttons"))
        End With

    End Sub

    ''' <summary>
    ''' "Modify Multiple Buttons " delivers Wizard.MultiRecordChange.Buttons; a header click runs
    ''' Wizard.MultiRecordChange.
    ''' </summary>
    Private Sub MultiRecordChangeTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Price tiers register their commands and task entry in one method, PriceTierExtendTasks.
    ''' </summary>
    Private Sub ExtendForPriceTiers()

        PriceTierExtendTasks()

    End Sub

    Private Sub PriceTierExtendTasks()

        ' PriceTierCommands uses Manage rather than Modify for the edit key, and the link below
        ' has to match.
        Me.Commands.Add(New PriceTierCommands("PriceTiersWizard", Me), "Wizard.PriceTiers")
        Me.Commands.Add(New PriceTierCommands("PriceTiersWizardManage", Me), "Wizard.PriceTiers.Manage")
        Me.Commands.Add(New PriceTierCommands("PriceTiersWizardAdd", Me), "Wizard.PriceTiers.Add")

        ' Register the task list under WorkSpaceTasks list wit the new screen Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Price Tier Groups", "Wizard.PriceTiers"))
            ' The header's Name is the fallback key Wizard.PriceTiers, which the "Price Tier
            ' Groups" startup entry also executes.
            AddHandler .LinkClicked, AddressOf TaskPriceTiers_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.PriceTiers.Images.sign_dollar_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a price tier group", "Wizard.PriceTiers.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a price tier group", "Wizard.PriceTiers.Manage"))
        End With

    End Sub

    ''' <summary>
    ''' "Manage a price tier group" delivers Wizard.PriceTiers.Manage; an empty value runs the
    ''' header's key.
    ''' </summary>
    Private Sub TaskPriceTiers_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Runs the root price tier command directly, whatever the sender. It takes plain EventArgs, so
    ''' it never sees a link value.
    ''' </summary>
    Private Sub RunPriceTierWizard_Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.Commands("Wizard.PriceTiers").Execute()

    End Sub

    ''' <summary>
    ''' For Screen Tier Groups
    ''' </summary>
    Private Sub ExtendForScreenTierGroups()

        ' The commands and the task entry for screen tier groups are both registered inside
        ' ExtendScreenTierGroupTasks.
        ExtendScreenTierGroupTasks()

    End Sub


    Private Sub ExtendScreenTierGroupTasks()

        ' The keys are Wizard.ScreenTierGroup, .Manage and .Add; the root key also backs the
        ' "Screen Tier Groups" startup entry.
        Me.Commands.Add(New ScreenTierGroupCommands("ScreenTierGroupWizard", Me), "Wizard.ScreenTierGroup")
        Me.Commands.Add(New ScreenTierGroupCommands("ScreenTierGroupWizardManage", Me), "Wizard.ScreenTierGroup.Manage")
        Me.Commands.Add(New ScreenTierGroupCommands("ScreenTierGroupWizardAdd", Me), "Wizard.ScreenTierGroup.Add")

        ' Register the task list under WorkSpaceTasks list wit the new screen Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Screen Tier Group", "Wizard.ScreenTierGroup"))
            ' This handler is named after the wizard rather than the task, but it dispatches the
            ' same way as the other task handlers.
            AddHandler .LinkClicked, AddressOf ScreenTierGroupWizard_Click
            .Image = Wizards.Resources.Screens.Images.Screen_Multiple
            .SubItems.Add(New CommandListButton.CommandListLink("Add a screen tier group", "Wizard.ScreenTierGroup.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a screen tier group", "Wizard.ScreenTierGroup.Manage"))
        End With


    End Sub

    ''' <summary>
    ''' Example: "Add a screen tier group" delivers Wizard.ScreenTierGroup.Add; a header click runs
    ''' Wizard.ScreenTierGroup.
    ''' </summary>
    Private Sub ScreenTierGroupWizard_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Executes the root screen tier group command directly; with plain EventArgs there is no link
    ''' value to choose among.
    ''' </summary>
    Private Sub RunScreenTierGroupWizard_Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.Commands("Wizard.ScreenTierGroup").Execute()

    End Sub


    ''' <summary>
    ''' Registers the screen commands, then the screen task entry.
    ''' </summary>
    Private Sub ExtendForScreens()

        ExtendScreenCommands()

        ExtendScreenTasks()

    End Sub

    Private Sub ExtendScreenCommands()

        ' Screens have Modify and Design keys but no Add key; new screens are reached through the
        ' root command.
        Me.Commands.Add(New ScreenWizardCommand("LaunchScreenWizard", Me), "Wizard.Screens")
        Me.Commands.Add(New ScreenWizardCommand("LaunchScreenWizardModify", Me), "Wizard.Screens.Modify")
        Me.Commands.Add(New ScreenWizardCommand("LaunchScreenWizardDesign", Me), "Wizard.Screens.Design")

    End Sub

    Private Sub ExtendScreenTasks()

        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Screens", "Wizard.Screens"))
            ' The header falls back to Wizard.Screens, also executed by the "Design Screens"
            ' startup entry.
            AddHandler .LinkClicked, AddressOf ScreenTask_Click
            .Image = Wizards.Resources.Screens.Images.Screen
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a screen", "Wizard.Screens.Modify"))
            .SubItems.Add(New CommandListButton.CommandListLink("Design a screen", "Wizard.Screens.Design"))
        End With


    End Sub

    ''' <summary>
    ''' "Design a screen" delivers Wizard.Screens.Design and runs the command built with
    ''' LaunchScreenWizardDesign.
    ''' </summary>
    Private Sub ScreenTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub


    ''' <summary>
    ''' Shift tiers register their commands and task entry in one method.
    ''' </summary>
    Private Sub ExtendForShiftTiers()

        ExtendShiftTiersTasks()

    End Sub

    Private Sub ExtendShiftTiersTasks()

        ' Like price tiers, shift tiers use Manage for the edit key.
        Me.Commands.Add(New ShiftTiersCommands("ShiftTiersWizard", Me), "Wizard.ShiftTiers")
        Me.Commands.Add(New ShiftTiersCommands("ShiftTiersWizardManage", Me), "Wizard.ShiftTiers.Manage")
        Me.Commands.Add(New ShiftTiersCommands("ShiftTiersWizardAdd", Me), "Wizard.ShiftTiers.Add")

        ' Register the task list under WorkSpaceTasks list wit the new screen Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Shift Tiers", "Wizard.ShiftTiers"))
            ' The header's Name supplies Wizard.ShiftTiers, which the "Shift Tiers" startup entry
            ' also executes.
            AddHandler .LinkClicked, AddressOf TaskShiftTiers_Click
            .Image = Wizards.Resources.Shifts.Images.time_48x48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a shift tier", "Wizard.ShiftTiers.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a shift tier", "Wizard.ShiftTiers.Manage"))
        End With

    End Sub

    ''' <summary>
    ''' "Add a shift tier" delivers Wizard.ShiftTiers.Add; an empty value runs Wizard.ShiftTiers.
    ''' </summary>
    Private Sub TaskShiftTiers_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Executes the root shift tier command directly, without a link value.
    ''' </summary>
    Private Sub RunShiftTiersWizard_Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.Commands("Wizard.ShiftTiers").Execute()

    End Sub


    ''' <summary>
    ''' Site groups register their commands and task entry in one method.
    ''' </summary>
    Private Sub ExtendForSiteGroup()

        ExtendSiteGroupTasks()

    End Sub

    Private Sub ExtendSiteGroupTasks()

        ' The root key Wizard.SiteGroup is also the target of the "Organize Sites into Groups"
        ' startup entry.
        Me.Commands.Add(New SiteGroupCommands("SiteGroupWizard", Me), "Wizard.SiteGroup")
        Me.Commands.Add(New SiteGroupCommands("SiteGroupWizardManage", Me), "Wizard.SiteGroup.Manage")
        Me.Commands.Add(New SiteGroupCommands("SiteGroupWizardAdd", Me), "Wizard.SiteGroup.Add")

        ' Register the task list under WorkSpaceTasks list wit the new screen Wizard command
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Site Group", "Wizard.SiteGroup"))
            ' Header clicks fall back to this button's Name, Wizard.SiteGroup.
            AddHandler .LinkClicked, AddressOf TaskSiteGroup_Click
            .Image = Cyvofen.MELVAVEL.Wizards.Resources.SiteGroup.Images.net_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a site group", "Wizard.SiteGroup.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a site group", "Wizard.SiteGroup.Manage"))
        End With


    End Sub

    ''' <summary>
    ''' "Manage a site group" delivers Wizard.SiteGroup.Manage.
    ''' </summary>
    Private Sub TaskSiteGroup_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Registers the site commands, then the site task entry.
    ''' </summary>
    Private Sub ExtendForSites()

        ExtendSiteCommands()

        ExtendSiteTasks()

    End Sub

    Private Sub ExtendSiteCommands()

        ' The root key Wizard.Sites is also the target of the "Setup Sites" startup entry.
        Me.Commands.Add(New SiteWizardCommand("LaunchSiteWizard", Me), "Wizard.Sites")
        Me.Commands.Add(New SiteWizardCommand("LaunchSiteWizardAdd", Me), "Wizard.Sites.Add")
        Me.Commands.Add(New SiteWizardCommand("LaunchSiteWizardModify", Me), "Wizard.Sites.Modify")

    End Sub

    Private Sub ExtendSiteTasks()

        ' The header's Name supplies Wizard.Sites for header clicks.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Sites", "Wizard.Sites"))
            AddHandler .LinkClicked, AddressOf SiteTask_Click
            .Image = Wizards.Resources.Sites.Images.store_house_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a site", "Wizard.Sites.Add"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a site", "Wizard.Sites.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' Example: "Add a site" delivers Wizard.Sites.Add and runs the SiteWizardCommand built with
    ''' LaunchSiteWizardAdd.
    ''' </summary>
    Private Sub SiteTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub


    ''' <summary>
    ''' Registers the tax rate tier commands, then their task entry.
    ''' </summary>
    Private Sub ExtendForTaxRateTiers()

        ExtendTaxRateTierCommands()

        ExtendTaxRateTierTasks()

    End Sub

    Private Sub ExtendTaxRateTierCommands()

        ' Tax rate tiers use Create for the new-record key, matching the "Add a tax rate tier"
        ' link.
        Me.Commands.Add(New TaxRateTierWizardCommand("LaunchTaxRateTiersWizard", Me), "Wizard.TaxRateTiers")
        Me.Commands.Add(New TaxRateTierWizardCommand("LaunchTaxRateTiersWizardModify", Me), "Wizard.TaxRateTiers.Modify")
        Me.Commands.Add(New TaxRateTierWizardCommand("LaunchTaxRateTiersWizardCreate", Me), "Wizard.TaxRateTiers.Create")

    End Sub

    Private Sub ExtendTaxRateTierTasks()

        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Tax Rate Tiers", "Wizard.TaxRateTiers"))
            ' This entry and the tax tier entry share the same calculator image; only the caption
            ' and keys tell them apart.
            AddHandler .LinkClicked, AddressOf TaxRateTierTask_Click
            .Image = Wizards.Resources.Taxes.Images.calculator_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a tax rate tier", "Wizard.TaxRateTiers.Create"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a tax rate tier", "Wizard.TaxRateTiers.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' "Add a tax rate tier" delivers Wizard.TaxRateTiers.Create; a header click runs
    ''' Wizard.TaxRateTiers.
    ''' </summary>
    Private Sub TaxRateTierTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub

    ''' <summary>
    ''' Registers the tax tier commands, then their task entry.
    ''' </summary>
    Private Sub ExtendForTaxTiers()

        ExtendTaxTierCommands()

        ExtendTaxTierTasks()

    End Sub

    Private Sub ExtendTaxTierCommands()

        ' The root key Wizard.TaxTiers is also the target of the "Tax Tiers" startup entry.
        Me.Commands.Add(New TaxTierWizardCommand("LaunchTaxTiersWizard", Me), "Wizard.TaxTiers")
        Me.Commands.Add(New TaxTierWizardCommand("LaunchTaxTiersWizardModify", Me), "Wizard.TaxTiers.Modify")
        Me.Commands.Add(New TaxTierWizardCommand("LaunchTaxTiersWizardCreate", Me), "Wizard.TaxTiers.Create")

    End Sub

    Private Sub ExtendTaxTierTasks()

        ' The header falls back to Wizard.TaxTiers; the sub-links use Create and Modify.
        With Me.UIExtensionSites("TaskList").Add(Of CommandListButton)(New CommandListButton("Tax Tiers", "Wizard.TaxTiers"))
            AddHandler .LinkClicked, AddressOf TaxTierTask_Click
            .Image = Wizards.Resources.Taxes.Images.calculator_48
            .SubItems.Add(New CommandListButton.CommandListLink("Add a tax tier", "Wizard.TaxTiers.Create"))
            .SubItems.Add(New CommandListButton.CommandListLink("Manage a tax tier", "Wizard.TaxTiers.Modify"))
        End With

    End Sub

    ''' <summary>
    ''' "Manage a tax tier" delivers Wizard.TaxTiers.Modify and runs the command built with
    ''' LaunchTaxTiersWizardModify.
    ''' </summary>
    Private Sub TaxTierTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)

        If e.Value.Length = 0 Then
            Me.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            Me.Commands(e.Value).Execute()
        End If

    End Sub


#Region " Service Dependees "

    ''' <summary>
    ''' The ServiceDependency attribute asks the container to inject the ConceptService. The
    ''' property is write-only, so the class reads the service through m_CurrentConceptService.
    ''' </summary>
    <ServiceDependency()> _
    Public WriteOnly Property CurrentConceptService() As ConceptService
        Set(ByVal value As ConceptService)
            m_CurrentConceptService = value
        End Set

    End Property

#End Region


#Region " Event Handlers "

    ''' <summary>
    ''' The base run-start logic runs first. After it, each area's task entry is added to the
    ''' TaskList site in the order of the calls below.
    ''' </summary>
    Protected Overrides Sub OnRunStarted()

        MyBase.OnRunStarted()

        m_WorkSpace = Me.Workspaces("ExplorerWorkSpace")

        '' Handle all the extendee methods
        ExtendForConcept()

        ExtendForMultiRecordChange()

        ExtendForItems()

        ExtendForButtons()

        ExtendForModifierGroups()

        ExtendForCoupon()

        ExtendForScreens()

        ExtendForScreenTierGroups()

        ExtendForMenus()

        ExtendForSites()

        ExtendForSiteGroup()

        ExtendForDeployments()

        ExtendForDeployment()

        ExtendForProjects()

        ExtendForPriceTiers()

        ExtendForShiftTiers()

        ExtendForTaxTiers()

        ExtendForTaxRateTiers()

        ExtendForDiscountTiers()

        ExtendForLanguages()

        ' Whether item tags appear is decided from the concept held at this moment; both this
        ' check and the startup entry in ExtendWorkspaces test the same two conditions.
        If m_CurrentConceptService.CurrentConcept IsNot Nothing Then
            If m_CurrentConceptService.CurrentConcept.EnableItemTags Then
                ExtendForItemTags()
            End If
        End If

        ' Runs after every ExtendFor call, so each command key named by a startup entry has
        ' already been registered.
        ExtendWorkspaces()

    End Sub

    ''' <summary>
    ''' Creates the startup smart part in the root work item and connects its click event. It shows
    ''' the part if the user setting allows, fills it with grouped entries that each name a command
    ''' key, and adds a Go menu item that shows it again.
    ''' </summary>
    Private Sub ExtendWorkspaces()

        ' Create and Add the Startup Tasks Smartpart to the the Workpace
        m_StartupSmartPart = RootWorkItem.SmartParts.AddNew(Of StartupSmartPart)("MELVAVEL.StartupSmartPart")

        ' Handle the Startup smart part events
        AddHandler m_StartupSmartPart.CommandClick, AddressOf StartupCommandClicked

        ' Add Startup Tasks to the Workspace
        ' ONLY if the user wants to see them.
        If UserSettings.ShowTaskListOnStartup Then
            ' The part is created and filled even when this setting is off, so the Go menu item
            ' can still show it later.
            Workspaces.Item("ExplorerWorkSpace").Show(m_StartupSmartPart)
        End If

        ' Add items to the StartupSmartPart's task list.
        With m_StartupSmartPart

            ' The first argument is the section caption, which groups entries. The last argument
            ' is the command key that StartupCommandClicked executes. The numbered prefixes in the
            ' captions give the sections their order by name.
            .AddItem("1. Getting Started", "Define the Restaurant Concept", Cyvofen.MELVAVEL.Wizards.Resources.Concept.Images.Concept_24x24, "Wizard.Concepts")
            .AddItem("1. Getting Started", "Setup Sites", Cyvofen.MELVAVEL.Wizards.Resources.Sites.Images.Site_24x24, "Wizard.Sites")
            .AddItem("1. Getting Started", "Organize Sites into Groups", Cyvofen.MELVAVEL.Wizards.Resources.SiteGroup.Images.SiteGroup_24x24, "Wizard.SiteGroup")


            .AddItem("1. Getting Started", "Create Projects to Organize your Offering(s)", Cyvofen.MELVAVEL.Wizards.Resources.Project.Images.DeploymentGroup_24x24, "Wizard.Projects")

            .AddItem("2. Define What You Sell", "Create Items", Cyvofen.MELVAVEL.Wizards.Resources.Items.Images.barcode_24, "Wizard.Items")
            ' This entry reaches one of the button wizard variants that has no task-list link,
            ' Wizard.Buttons.Modifiers.
            .AddItem("2. Define What You Sell", "Create Modifier Buttons", Cyvofen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_48x48, "Wizard.Buttons.Modifiers")
            .AddItem("2. Define What You Sell", "Put Modifier Buttons into Groups", Cyvofen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_24x24, "Wizard.ModifierGroup")
            .AddItem("2. Define What You Sell", "Create Sales Buttons and Attach Modifiers", Cyvofen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_48x48, "Wizard.Buttons.Sales")

            .AddItem("3. Design the POS User Experience", "Design Screens", Cyvofen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_24x24, "Wizard.Screens")
            .AddItem("3. Design the POS User Experience", "Organize Screens into Menus", Cyvofen.MELVAVEL.Wizards.Resources.Menu.Images.Menu_24x24, "Wizard.Menu")

            ' These two keys are bound through the CommandHandler attributes on DeployBySite and
            ' DeployBySiteGroup.
            .AddItem("4. Send Changes to the Restaurant(s)", "Deploy a Site", Cyvofen.MELVAVEL.Wizards.Resources.Sites.Images.Site_World_24x24, "Wizard.Deployments.Site")
            .AddItem("4. Send Changes to the Restaurant(s)", "Deploy a Site Group", Cyvofen.MELVAVEL.Wizards.Resources.SiteGroup.Images.SiteGroup_World_24x24, "Wizard.Deployments.SiteGroup")

            ' Enable the DIFS Status Task 
            If m_CurrentConceptService.CurrentConcept IsNot Nothing Then
                If m_CurrentConceptService.CurrentConcept.DIFSEnabled Then
                    If m_CurrentConceptService.CurrentConcept.DIFSJobManagerURL.Trim <> String.Empty Then
                        ' Added under the same three conditions as the monitor link in
                        ' ExtendDeploymentTasks, with the same Trim test on the URL.
                        .AddItem("4. Send Changes to the Restaurant(s)", "Monitor Deployment Status", Cyvofen.MELVAVEL.Wizards.Resources.SiteGroup.Images.SiteGroup_Search_24x24, "Wizard.Deployments.DIFSStatus")
                    End If
                End If
            End If

            ' Add the additional simple Button configuration tasks
            .AddItem("5. Advanced Buttons and Features", "Comps", Cyvofen.MELVAVEL.Wizards.Resources.Coupon.Images.coupon_24x24, "Wizard.Coupon")

            .AddItem("5. Advanced Buttons and Features", "Special Functions", Cyvofen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_48x48, "Wizard.Buttons.Functions")
            .AddItem("5. Advanced Buttons and Features", "Special Function Modifiers", Cyvofen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_48x48, "Wizard.Buttons.ModifierFunctions")

            .AddItem("6. Manage the Enterprise", "Multiple Record Change", My.Resources.MultiRecordChange_24, "Wizard.MultiRecordChange")
            .AddItem("6. Manage the Enterprise", "Screen Tier Groups", Cyvofen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_24x24, "Wizard.ScreenTierGroup")


            .AddItem("6. Manage the Enterprise", "Price Tier Groups", Cyvofen.MELVAVEL.Wizards.Resources.PriceTiers.Images.PriceTier_24x24, "Wizard.PriceTiers")


            .AddItem("6. Manage the Enterprise", "Shift Tiers", Cyvofen.MELVAVEL.Wizards.Resources.Shifts.Images.time_16x16, "Wizard.ShiftTiers")

            .AddItem("6. Manage the Enterprise", "Tax Tiers", Cyvofen.MELVAVEL.Wizards.Resources.Taxes.Images.calculator_16, "Wizard.TaxTiers")

            .AddItem("6. Manage the Enterprise", "Discount Tiers", Cyvofen.MELVAVEL.Wizards.Resources.Discounts.Images.coin_16, "Wizard.DiscountTiers")

            .AddItem("6. Manage the Enterprise", "Languages", Cyvofen.MELVAVEL.Wizards.Resources.Languages.Image.language_24x24, "Wizard.Languages")

            If m_CurrentConceptService.CurrentConcept IsNot Nothing Then
                If m_CurrentConceptService.CurrentConcept.EnableItemTags Then
                    ' Added under the same conditions that decided whether ExtendForItemTags ran,
                    ' so the Wizard.ItemTags key it names has been registered.
                    .AddItem("6. Manage the Enterprise", "Create Item Tags", Cyvofen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_24x24, "Wizard.ItemTags")
                End If
            End If

            ' Each security entry appears only if the current user holds the matching right,
            ' checked once while the list is built.
            If TorreTo.Data.Authentication.Security.CurrentUser.HasRight("Admin.ViewUsers") Then
                .AddItem("7. Configure Security", "User Accounts", Cyvofen.MELVAVEL.Wizards.Resources.Generic.Images.User, "Admin.Users")
            End If
            If TorreTo.Data.Authentication.Security.CurrentUser.HasRight("Admin.ViewRoles") Then
                .AddItem("7. Configure Security", "Security Roles", Cyvofen.MELVAVEL.Wizards.Resources.Generic.Images.SecurityRole, "Admin.Roles")

            End If

        End With

        ' Adds a Go menu entry that reshows the startup smart part, with Ctrl+Shift+Space as its
        ' shortcut key.
        With Me.UIExtensionSites("GoMenuItem").Add(Of ToolStripMenuItem)(New ToolStripMenuItem("Change Management Startup", Nothing, AddressOf GoMenuItemClicked, "Go.ChangeManagementStartup"))
            .ShortcutKeys = Keys.Shift Or Keys.Control Or Keys.Space
        End With

    End Sub

    ''' <summary>
    ''' Shows the same startup part instance created in ExtendWorkspaces rather than building a new
    ''' one.
    ''' </summary>
    Private Sub GoMenuItemClicked(ByVal sender As Object, ByVal e As EventArgs)

        Workspaces("ExplorerWorkSpace").Show(m_StartupSmartPart)

    End Sub

    ''' <summary>
    ''' Executes the command whose key the clicked startup entry carries. For example, "Deploy a
    ''' Site" carries Wizard.Deployments.Site and so runs DeployBySite.
    ''' </summary>
    Private Sub StartupCommandClicked(ByVal sender As Object, ByVal e As StartupSmartPart.StartupSmartPartEventArgs)

        Commands(e.Command).Execute()

    End Sub

    Protected Overrides Sub OnActivated()

        MyBase.OnActivated()

    End Sub


    Protected Overrides Sub OnTerminating()

        MyBase.OnTerminating()

    End Sub

#End Region

End Class
