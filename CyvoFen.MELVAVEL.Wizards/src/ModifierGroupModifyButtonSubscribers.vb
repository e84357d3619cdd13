Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports WizardUtilities
Imports TorreTo.Common

<ToolboxItem(False)> _
Public Class ModifierGroupModifyButtonSubscribers
    Inherits CyvoFen.MELVAVEL.Wizards.ModifierWizardPage

    Private m_ButtonSubscriberList As New ButtonList(Of Button)
    Private m_UpdateButtonSubscriberList As New ButtonList(Of Button)

#Region "Properties"

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")

        End Get
    End Property

    Private ReadOnly Property ModifierGroup() As ModifierGroup
        Get
            Return Me.Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property

    Private ReadOnly Property ButtonList() As ButtonList(Of Button)
        Get
            Return m_ButtonSubscriberList
        End Get
    End Property

    Private ReadOnly Property UpdateButtonList() As ButtonList(Of Button)
        Get
            Return m_UpdateButtonSubscriberList
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Page Methods"

    Private Sub ModifierGroupModifyButtonSubscribers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Filling the host frame lets the anchored tree and label resize with it.
        Me.Dock = DockStyle.Fill

        'Set next page
        SetNextPage()

    End Sub

    Private Sub ModifierGroupModifyButtonSubscribers_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'Set properties from resource
        SetPropertiesFromResource()

        'Hide error message label
        lblErrorMessage.Visible = False

        'Load data
        LoadData()

        ' The next page is set again on each entry because TurnOff may have been set or cleared
        ' since Load.
        SetNextPage()

        'If they've asked to turn off modifier grouup then we'll lock them in until
        If Not Me.Frame.WizardSession("TurnOff") Is Nothing Then
            ' Validation is on for this page only while TurnOff is set.
            Me.MustValidateForm = True
        Else
            Me.MustValidateForm = False
        End If

    End Sub

    Private Sub ModifierGroupModifyButtonSubscribers_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' The tree is walked as root, then group button nodes, then button nodes, then modifier
        ' nodes. The untagged assignment leaves under the modifier nodes are not visited. Every
        ' visited node Name must parse as a Guid.
        For Each nodeConceptChild As TreeNode In tvModifierGroup.Nodes(ModifierGroup.ID.ToString).Nodes
            For Each nodeButton As TreeNode In nodeConceptChild.Nodes
                For Each nodeModGroupButton As TreeNode In nodeButton.Nodes

                    Dim processedButton As Boolean = False
                    Dim updateButton As Button

                    If Me.ButtonList(New Guid(nodeButton.Name)).Modifiers(New Guid(nodeModGroupButton.Name)).ModifierGroupId = ModifierGroup.ID Then

                        If nodeModGroupButton.Checked Then

                            ' Adds when this modifier lacks the group button, and also whenever
                            ' the group button's ID is Guid.Empty, unless this same group button
                            ' object is already present.
                            If Not (Me.ButtonList(New Guid(nodeButton.Name)).Modifiers(New Guid(nodeModGroupButton.Name)).ModifierGroupButtons.Contains(New Guid(nodeConceptChild.Name)) AndAlso New Guid(nodeConceptChild.Name) <> Guid.Empty) AndAlso Not HasGroupButton(Me.ButtonList(New Guid(nodeButton.Name)).Modifiers(New Guid(nodeModGroupButton.Name)), nodeConceptChild.Tag) Then
                                'Here's the deal.  The original records in the modifier group always have the name of the concept owner
                                'in them where [Modifier Group] - [Concept Owner].  However, when a new button appears, the name of
                                'is place holder referring to the owner concept, where [Modifier Group] - <owner concept>.  This is a problem
                                'because I add a button subscriber then I believe the new button is the real button.  It's not.  It's a web
                                'of PlaceHolder buttons.  So when I add a button subscriber below, the wrong button is updated.

                                If Me.UpdateButtonList.Contains(New Guid(nodeButton.Name)) Then
                                    ' ButtonList is never cleared between visits, so its button
                                    ' objects persist. A button already queued holds earlier
                                    ' edits, and further edits are applied to that same object.
                                    updateButton = Me.UpdateButtonList(New Guid(nodeButton.Name))
                                Else
                                    updateButton = Me.ButtonList(New Guid(nodeButton.Name))
                                End If

                                updateButton.Modifiers(New Guid(nodeModGroupButton.Name)).ModifierGroupButtons.Add(nodeConceptChild.Tag)
                                processedButton = True

                            End If
                        Else

                            If Me.ButtonList(New Guid(nodeButton.Name)).Modifiers(New Guid(nodeModGroupButton.Name)).ModifierGroupButtons.Contains(New Guid(nodeConceptChild.Name)) Then

                                If Me.UpdateButtonList.Contains(New Guid(nodeButton.Name)) Then
                                    updateButton = Me.UpdateButtonList(New Guid(nodeButton.Name))
                                Else
                                    updateButton = Me.ButtonList(New Guid(nodeButton.Name))
                                End If

                                updateButton.Modifiers(New Guid(nodeModGroupButton.Name)).ModifierGroupButtons.Remove(New Guid(nodeConceptChild.Name))

                                processedButton = True

                            End If

                        End If

                        If processedButton Then

                            ' Only instances taken from ButtonList are queued, and the Contains
                            ' check stops a button from being queued twice when several of its
                            ' modifiers change.
                            If Not Me.UpdateButtonList.Contains(Me.ButtonList(New Guid(nodeButton.Name))) Then
                                Me.UpdateButtonList.Add(Me.ButtonList(New Guid(nodeButton.Name)))
                            End If

                        End If

                    End If
                Next
            Next
        Next

        If Me.UpdateButtonList.Count > 0 Then
            ' The session value is written only when something changed. The list only grows across
            ' visits, so a later visit with no changes keeps earlier edits queued.
            Me.Frame.WizardSession("UpdateButtonList") = Me.UpdateButtonList
        End If

    End Sub

#End Region

#Region "Control Methods"

    Private Sub tvModifierGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvModifierGroup.MouseDown

        'Get node from hit test
        Dim tvHitInfo As TreeViewHitTestInfo = tvModifierGroup.HitTest(e.X, e.Y)

        With tvHitInfo

            'If we are dealing with a checkbox or node icon
            If Not tvHitInfo.Node Is Nothing AndAlso .Location.ToString = "StateImage" Then

                If Not tvHitInfo.Node.Tag Is Nothing _
                    OrElse tvHitInfo.Node.Parent.Text <> Me.ModifierGroup.Name Then

                    'Set child node state
                    SetChildNodeState(tvHitInfo.Node, Not tvHitInfo.Node.Checked)

                    'Set parent node state
                    If Not tvHitInfo.Node.Parent Is Nothing And Not tvHitInfo.Node.Parent.Tag Is Nothing Then
                        ' Checked already holds the new state set by SetChildNodeState, and parent
                        ' propagation starts by reapplying it to this node.
                        SetParentNodeState(tvHitInfo.Node, tvHitInfo.Node.Checked)
                    End If

                End If

            End If

        End With

    End Sub

#End Region

#Region "Utility Methods"

    Private Sub LoadData()

        'Initialize concept button list
        CreateButtonList(Button.ButtonTypes.Push)
        ' Push buttons are added before toggle buttons, and this order sets the order of button
        ' nodes in the tree.
        CreateButtonList(Button.ButtonTypes.Toggle)

        'Load image lists
        LoadImageList()

        'Load check image lists
        LoadCheckImageList()

        With tvModifierGroup

            'Clear tree view
            .Nodes.Clear()

            'Create owner node
            Dim nodeOwner As New TreeNode(Me.ModifierGroup.Name, 2, 2)
            ' The root is found again by this name in WizardPageLeave and ValidateForm.
            nodeOwner.Name = Me.ModifierGroup.ID.ToString

            'This code will handle the default branches that
            'aren't connected to a button.  This can happen because
            'a button that uses this modifier group was disassociated from
            'the button.  In other words, the modifier group is left
            'on the button but the button was disassociated from the concept.
            For Each defaultModGroupButton As ModifierGroupButton In Me.ModifierGroup.Modifiers

                Dim nodeModGroupButton As TreeNode
                nodeModGroupButton = New TreeNode(defaultModGroupButton.Button.Name, 1, 1)
                With nodeModGroupButton
                    ' The Tag holds the ModifierGroupButton object itself. WizardPageLeave adds
                    ' this object to a button's modifier.
                    .Tag = defaultModGroupButton
                    .Name = defaultModGroupButton.ID.ToString
                    ' The node starts checked. CreateButtonNodes unchecks it if any subscribing
                    ' modifier lacks this group button.
                    .Checked = True
                    .StateImageIndex = 0
                End With

                'Add button nodes to
                CreateButtonNodes(nodeModGroupButton, defaultModGroupButton.ID)

                nodeModGroupButton.Expand()

                'Add owner node to concept node
                nodeOwner.Nodes.Add(nodeModGroupButton)

            Next

            'Expand owner node
            nodeOwner.Expand()

            'Add concept node to tree view
            tvModifierGroup.Nodes.Add(nodeOwner)

        End With

    End Sub

    Private Sub LoadImageList()

        'Create new image list
        Dim imagelist As New ImageList()

        'Set image list size to 16x16 pixels
        imagelist.ImageSize = New Size(16, 16)

        'Add images to list
        imagelist.Images.Add("Button", CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_48x48)
        imagelist.Images.Add("Modifier", CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_48x48)
        ' Image indexes are Button = 0, Modifier = 1 and PlaceHolder = 2. Button nodes use 0,
        ' group button nodes 1, and the root and modifier nodes 2.
        imagelist.Images.Add("PlaceHolder", CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_48x48)

        'Assign image list to tree view
        Dim oldImageList As ImageList = tvModifierGroup.ImageList
        tvModifierGroup.ImageList = imagelist
        If oldImageList IsNot Nothing Then oldImageList.Dispose()

    End Sub

    Private Sub LoadCheckImageList()

        'Create new image list
        Dim imagelist As New ImageList()

        'Set image list size to 16x16 pixels
        imagelist.ImageSize = New Size(16, 16)

        'Add images to list
        imagelist.Images.Add("Checked", CyvoFen.MELVAVEL.Wizards.Resources.Generic.Images.CheckBoxChecked)
        imagelist.Images.Add("Unchecked", CyvoFen.MELVAVEL.Wizards.Resources.Generic.Images.CheckBoxUnchecked)

        'Assign image list to tree view
        Dim oldStateImageList As ImageList = tvModifierGroup.StateImageList
        tvModifierGroup.StateImageList = imagelist
        If oldStateImageList IsNot Nothing Then oldStateImageList.Dispose()

    End Sub

    Private Sub SetNextPage()

        'If we are turning off the MG (TurnOff exists as session) then update the next page
        If Not Me.Frame.WizardSession("TurnOff") Is Nothing Then
            ' This page goes on to the turn off page only while the TurnOff session entry exists.
            Me.NextPage = GetType(ModifierGroupTurnOnOff)
        Else
            Me.NextPage = GetType(ModifierGroupSaveExit)
        End If

    End Sub

    Private Sub SetPropertiesFromResource()

        'Set Me properties
        Me.Title = "Set the buttons that will use this modifier group"
        ' The label is filled in here but stays hidden until ValidateForm fails.
        Me.lblErrorMessage.Text = String.Format("* You must uncheck all buttons that use '{0}' before attempting to turn it off.", Me.ModifierGroup.Name)

        'Check wizard mode
        If Me.WizardMode = WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Me.ModifierGroup.Name)
        Else
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.ModifierGroup.Name)
        End If


    End Sub

    Private Sub CreateButtonList(ByVal buttonType As Button.ButtonTypes)

        'Add buttons to the button list that utilize the current modifier group
        For Each _button As Button In Me.Concept.Buttons.GetButtonsByType(buttonType).GetActive()
            For Each _buttonModifierGroupModifier As Modifier In _button.Modifiers
                If _buttonModifierGroupModifier.ModifierGroupId = Me.ModifierGroup.ID Then
                    ' ButtonList survives re-entry, so this check keeps LoadData from adding a
                    ' button twice. Exit For adds each button at most once however many of its
                    ' modifiers use the group.
                    If Not Me.ButtonList.Contains(_button.ID) Then
                        Me.ButtonList.Add(_button)
                    End If
                    Exit For
                End If
            Next
        Next

    End Sub

    Private Sub SetChildNodeState(ByVal node As TreeNode, ByVal checkedState As Boolean)

        ' Untagged nodes, the root and the assignment leaves, never change state. Their subtrees
        ' are left alone too.
        If Not node.Tag Is Nothing Then

            'Set node state
            node.Checked = checkedState

            If checkedState Then
                ' Index 0 is the "Checked" image and 1 is "Unchecked", following the order in
                ' LoadCheckImageList.
                node.StateImageIndex = 0
            Else
                node.StateImageIndex = 1
            End If

            'Loop thru each child node
            Dim nodeChild As TreeNode
            For Each nodeChild In node.Nodes

                If Not nodeChild.Tag Is Nothing Then

                    'Set child state
                    nodeChild.Checked = checkedState

                    If checkedState Then
                        nodeChild.StateImageIndex = 0
                    Else
                        nodeChild.StateImageIndex = 1
                    End If

                    'Set child node state recursively
                    SetChildNodeState(nodeChild, checkedState)

                End If

            Next

        End If

    End Sub

    Private Sub SetParentNodeState(ByVal node As TreeNode, ByVal checkedState As Boolean)

        'Set node state
        node.Checked = checkedState

        ' Checking moves upward only when every sibling is also checked. Unchecking always moves
        ' upward. For example, with modifiers A and B under a button, checking A while B is
        ' unchecked leaves the button unchecked.
        If checkedState Then

            'Set images
            node.StateImageIndex = 0

            'If uniformed state
            If IsLevelStateUniformed(node, True) Then
                'Go to parent node
                If Not node.Parent Is Nothing Then
                    ' The root node has no Tag, so propagation stops below it.
                    If Not node.Parent.Tag Is Nothing Then
                        'Set parent node state recursively
                        SetParentNodeState(node.Parent, checkedState)
                    End If
                End If
            End If

        Else

            'Set images
            node.StateImageIndex = 1

            'Go to parent node
            If Not node.Parent Is Nothing Then
                If Not node.Parent.Tag Is Nothing Then
                    'Set parent node state recursively
                    SetParentNodeState(node.Parent, checkedState)
                End If
            End If

        End If

    End Sub

    Private Function HasGroupButton(ByVal modifier As Modifier, ByVal groupButton As Object) As Boolean
        For Each mgb As ModifierGroupButton In modifier.ModifierGroupButtons
            If mgb Is groupButton Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The node itself counts among the siblings. A node without a parent is reported as uniform.
    ''' </summary>
    Private Function IsLevelStateUniformed(ByVal node As TreeNode, ByVal checkedState As Boolean)

        'Set uniform flag to true
        Dim uniformed As Boolean = True

        If Not node.Parent Is Nothing Then

            'Check if any sibling node does not equal state
            'If so then uniform flag is false
            For Each nodeChild As TreeNode In node.Parent.Nodes
                If nodeChild.Checked <> checkedState Then
                    uniformed = False
                End If
            Next

        End If

        Return uniformed

    End Function

    Private Sub CreateButtonNodes(ByRef nodeModGroupButton As TreeNode, ByVal modGroupButtonId As Guid)

        'Add front/side/back subscriber nodes
        Dim bi As Integer
        For bi = 0 To Me.ButtonList.Count - 1

            'Loop thru each button's modifier group
            For Each bmg As Modifier In Me.ButtonList(bi).Modifiers

                'If the modifier is the current modifier group
                If bmg.ModifierGroupId = Me.ModifierGroup.ID Then

                    'Process the button if not already processed
                    If Not nodeModGroupButton.Nodes.ContainsKey(Me.ButtonList(bi).ID.ToString()) Then

                        Dim nodeButtonClone As TreeNode 'Front/Side/Back

                        'Create node
                        nodeButtonClone = New TreeNode(Me.ButtonList(bi).Name, 0, 0)
                        With nodeButtonClone
                            .Tag = "Checkable"
                            .Name = Me.ButtonList(bi).ID.ToString()
                            .Checked = True
                            .StateImageIndex = 0
                        End With

                        ' Modifiers are read from the concept's copy of the button, looked up by
                        ' ID, rather than from the ButtonList entry.
                        For Each concept_Button_Modifier As Modifier In Me.Concept.Buttons(Me.ButtonList(bi).ID).Modifiers

                            'If the modifier is the current modifier group
                            If concept_Button_Modifier.ModifierGroupId = Me.ModifierGroup.ID Then

                                Dim button_ModifierGroup_Modifier As New TreeNode(ModifierTypeToString(concept_Button_Modifier.Type), 2, 2)

                                With button_ModifierGroup_Modifier
                                    .Name = concept_Button_Modifier.ID.ToString()
                                    .Tag = "Checkable"
                                    .Checked = True
                                    .StateImageIndex = 0
                                End With

                                'Check if a branch is assigned with this button
                                'If none are present then create a child node/branch Button Modifier Branch
                                For Each modGroupButton As ModifierGroupButton In concept_Button_Modifier.ModifierGroupButtons
                                    ' These assignment leaves get no Tag, so SetChildNodeState
                                    ' skips them and they cannot be toggled. Their parent's text
                                    ' is the modifier type, not the group name, so a click on them
                                    ' still passes the MouseDown filter.
                                    If Me.ModifierGroup.Modifiers.Contains(modGroupButton.ID) Then
                                        Dim nodeChild As New TreeNode(modGroupButton.Button.Name, 1, 1)
                                        nodeChild.Name = modGroupButton.ID.ToString()
                                        button_ModifierGroup_Modifier.Nodes.Add(nodeChild)
                                    End If
                                Next

                                ' If any modifier of any button lacks this group button, its
                                ' modifier node, its button node and the group button node are all
                                ' shown unchecked.
                                If Not concept_Button_Modifier.ModifierGroupButtons.Contains(modGroupButtonId) Then
                                    'Branch appears to not exist.  There may be two distinct reasons why.  The first reason
                                    'is because modGroupButtonId can appear to equal a value of Guid.Empty.  This is how we 
                                    'control the new modifier group button.  So, when this variable is Guid.Empty we have a 
                                    'new modifier group on our hands.  The second reason modGroupButton=nothing, an existing 
                                    'modifier group soon to be slated for the recycle bin.

                                    button_ModifierGroup_Modifier.Checked = False
                                    button_ModifierGroup_Modifier.StateImageIndex = 1

                                    nodeButtonClone.Checked = False
                                    nodeButtonClone.StateImageIndex = 1

                                    nodeModGroupButton.Checked = False
                                    nodeModGroupButton.StateImageIndex = 1

                                End If

                                'Add max branch to modifier/button node
                                nodeButtonClone.Nodes.Add(button_ModifierGroup_Modifier)

                            End If

                        Next

                        'Add front/side/back node with its branches to the modifier group button
                        nodeModGroupButton.Nodes.Add(nodeButtonClone)

                    End If

                End If

            Next

        Next bi

    End Sub

    ''' <summary>
    ''' The group button nodes under the root and the modifier nodes beneath them are checked. Turning off is allowed only
    ''' when every one of them is unchecked.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        Dim isValid As Boolean = True

        'Loop thru each concept node
        For Each nodeConceptChild As TreeNode In Me.tvModifierGroup.Nodes(Me.ModifierGroup.ID.ToString).Nodes

            'If any node is checked then form is invalid
            If nodeConceptChild.Checked Then
                isValid = False
                Exit For
            End If

            For Each nodeButton As TreeNode In nodeConceptChild.Nodes
                For Each nodeModifier As TreeNode In nodeButton.Nodes
                    If nodeModifier.Checked Then
                        isValid = False
                    End If
                Next
            Next

            If Not isValid Then
                Exit For
            End If

        Next

        'Display error message
        Me.lblErrorMessage.Visible = Not isValid

        'Return result
        Return isValid

    End Function

#End Region

End Class
