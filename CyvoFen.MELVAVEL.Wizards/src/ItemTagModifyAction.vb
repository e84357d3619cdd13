' A wizard page offering three item tag actions on the Concept stored in the wizard session under
' "ConceptRef": managing tag types, sorting them, or assigning tags to items. Entering the page
' sets the title and button images, and enables sort and assign only when at least one tag type
' exists. Each button loads the data its next page needs on the Concept before navigating. The
' assign path also sets the "AssignItemTagsOnly" session flag, which ItemTagSaveExit reads to
' decide what to save.
Imports CyvoFen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemTagModifyAction

    ''' <summary>
    ''' The Concept is fetched from the session on every access, so it always reflects whatever is
    ''' stored under "ConceptRef" at that moment.
    ''' </summary>
    Private ReadOnly Property Concept As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#Region " Events "

    Private Sub ItemTagModifyAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemTagModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' This runs on every page entry, so the enabled state of the buttons follows the current
        ' count of tag types.
        SetPropertiesFromResources()

    End Sub

#End Region

#Region "Methods"

    Private Sub cmdManageItemTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageItemTags.Click

        Concept.LoadItemTagTypes(False)

        Me.Frame.Go(GetType(ItemTagEnterItemTagTypes))

    End Sub

    Private Sub cmdSortItemTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSortItemTags.Click

        Concept.LoadItemTagTypes(False)

        Me.Frame.Go(GetType(ItemTagTypeSort))

    End Sub

    Private Sub cmdAssignItemTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAssignItemTags.Click

        ' ItemTagSaveExit checks this flag to call SaveItemTagItems instead of SaveItemTagTypes.
        Me.Frame.WizardSession("AssignItemTagsOnly") = True
        Concept.LoadItemTagItems(Nothing)

        ' Both pending collections are emptied before assignment starts.
        Concept.DeleteItemTagItems.Clear(True)
        Concept.DirtyItemTagItems.Clear(True)

        Me.Frame.Go(GetType(ItemTagSelectItem))

    End Sub


    Private Sub SetPropertiesFromResources()

        Me.Title = "What do you want to do?"

        Me.cmdManageItemTags.Image = CyvoFen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_settings_48x48

        Me.cmdSortItemTags.Image = CyvoFen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_48x48
        ' With a count of 0, sort and assign are both disabled, and manage is the only action
        ' left.
        Me.cmdSortItemTags.Enabled = Concept.ItemTagTypes.Count > 0

        Me.cmdAssignItemTags.Image = CyvoFen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_48x48
        Me.cmdAssignItemTags.Enabled = Concept.ItemTagTypes.Count > 0

    End Sub

#End Region

End Class
