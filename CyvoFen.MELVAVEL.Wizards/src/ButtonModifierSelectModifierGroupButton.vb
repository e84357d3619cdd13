' This wizard page lets the user choose which buttons of the current modifier's modifier group
' belong to that modifier. The choice is shown as a check-box tree next to a live layout preview
' in modDesigner. Concept, button, modifier and wizard mode are read from the wizard frame's
' session. Each time the page is entered, LoadData rebuilds the tree, the ScreenButton map and the
' preview. A click on a check image propagates the new state down and up the tree, rebuilds the
' preview and revalidates. On leaving, if the frame reports no forward pages, the checked group
' buttons are written back into the modifier and the wizard is finished.
Option Explicit On

Imports System.Collections.Generic
Imports System.Text
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects

Partial Public Class ButtonModifierSelectModifierGroupButton
    Inherits CyvoFen.MELVAVEL.Wizards.ModifierWizardPage

#Region "Private Properties"
    ''' <summary>
    ''' Concept, Button and Modifier are fetched from the session on every access rather than
    ''' cached, so they always reflect what earlier pages stored under these keys.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property Modifier() As Modifier
        Get
            Return Frame.GetSession(Of Modifier)("ModifierRef")
        End Get
    End Property

    ''' <summary>
    ''' Maps a ModifierGroupButton ID to the ScreenButton previewed for it. Tree node names carry
    ''' the same ID, which is how UpdatePOSiDesigner finds the entry for a node.
    ''' </summary>
    Private m_ScreenButtonDictionary As New Dictionary(Of Guid, ScreenButton)
    Private Property ScreenButtonDict() As Dictionary(Of Guid, ScreenButton)
        Get
            Return m_ScreenButtonDictionary
        End Get
        Set(ByVal value As Dictionary(Of Guid, ScreenButton))
            m_ScreenButtonDictionary = value
        End Set
    End Property

    ''' <summary>
    ''' The mode lives in the shared wizard session, so the setter changes it for every page that
    ''' reads the same key.
    ''' </summary>
    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property
#End Region

#Region "Private Methods"
#Region "Page Methods"
    Private Sub ButtonModifierSelectModifierGroupButton_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = System.Windows.Forms.DockStyle.Fill
        MustValidateForm = True
    End Sub

    ''' <summary>
    ''' The header is set first because it reads Button and Modifier from the session. LoadData then
    ''' rebuilds everything, so checks made on an earlier visit are discarded in favour of the
    ''' modifier's stored group buttons.
    ''' </summary>
    Private Sub ButtonModifierSelectModifierGroupButton_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        SetPropertiesFromResources()

        lblErrorMessage.Visible = False

        LoadData()

        SetNextPage()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ButtonModifierSelectModifierGroupButton_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Writing back and finishing happen only when the frame reports no pages ahead; otherwise
        ' leaving the page changes nothing in the modifier.
        If Frame.GetForwardPages(10).Length = 0 Then
            Modifier.ModifierGroupButtons.Clear(True)

            ' Each checked child is mapped back through node.Index. This works only because
            ' LoadData adds exactly one child per entry of ModifierGroup.Modifiers, in that same
            ' order.
            For Each node As TreeNode In tvModifierGroups.Nodes(Modifier.ModifierGroupId.ToString).Nodes
                If node.Checked Then
                    Modifier.ModifierGroupButtons.Add(Modifier.ModifierGroup.Modifiers(node.Index))
                End If

            Next

            Frame.Finish()
        End If
    End Sub
#End Region

#Region "Control Methods"
    Private Sub tvModifierGroups_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvModifierGroups.MouseDown
        Dim hitInfo As TreeViewHitTestInfo = Me.tvModifierGroups.HitTest(e.X, e.Y)

        With hitInfo
            ' Only a click on the state image (the check box icon) toggles; a click on the label
            ' or elsewhere in the row is ignored here.
            If (.Node IsNot Nothing AndAlso .Location.ToString() = "StateImage") Then
                ' Toggle the node state when SelectIcon is clicked.
                ' A selected node looks like a checked check box.
                SetChildNodeState(.Node, Not .Node.Checked)
                ' The clicked node itself is passed, already holding its new state, so
                ' SetParentNodeState rewrites it and walks upward. The root group node has no
                ' parent and skips this.
                If .Node.Parent IsNot Nothing Then
                    SetParentNodeState(.Node, .Node.Checked)
                End If

                UpdatePOSiDesigner()

                ' this should really should only happen when the state of the node has changed.
                ValidateForm()
            End If
        End With
    End Sub
#End Region
#End Region

#Region "Protected Methods"
    Private Sub LoadData()
        LoadImageList()
        LoadStateImageList()

        ' Makes sure each data object only displays once for each button
        ScreenButtonDict = New Dictionary(Of Guid, ScreenButton)

        ' Old preview buttons are removed before the ScreenButtons are recreated, so nothing from
        ' a previous visit stays in the designer.
        modDesigner.ClearButtons()

        ' Clear the current tree
        tvModifierGroups.Nodes.Clear()

        ' Add modifier group node
        Dim modGroupNode As TreeNode = New TreeNode(Modifier.ModifierGroup.Name, 0, 0)

        ' The root starts checked and is unchecked below as soon as any child is not yet in the
        ' modifier. It ends checked only when every group button is selected or the group is
        ' empty.
        With modGroupNode
            .Name = Modifier.ModifierGroupId.ToString
            .Tag = "checkable"
            .Checked = True
            .StateImageIndex = 0
        End With

        ' Add modifier group button node
        For Each modGroupButtons As ModifierGroupButton In Modifier.ModifierGroup.Modifiers
            CreateScreenButton(modGroupButtons)
            Dim modGroupBtnNode As TreeNode = New TreeNode(modGroupButtons.Button.Name, 2, 2)
            With modGroupBtnNode
                .Name = modGroupButtons.ID.ToString
                ' A non-null Tag marks the node as checkable for SetChildNodeState. Nodes built by
                ' GetButtonModifiers get no Tag and so are never toggled.
                .Tag = modGroupButtons.Button.ID
                .Checked = True
                .StateImageIndex = 0
            End With
            modGroupNode.Nodes.Add(modGroupBtnNode)

            ' See if the modifier group buttons already exist. If it doesn't exist, then uncheck it.
            If Not Modifier.ModifierGroupButtons.Contains(modGroupButtons.ID) Then
                ' This runs after the node was added to modGroupNode, which is what makes .Parent
                ' non-null here.
                With modGroupBtnNode
                    .Checked = False
                    .StateImageIndex = 1
                    .Parent.Checked = False
                    .Parent.StateImageIndex = 1
                End With
            End If

            ' Add modifier to top level node following recursion protection
            m_RecursionTestList.Clear()

            ' The visited list is cleared per top-level button. A nested button is therefore
            ' expanded at most once within one top-level subtree, but can be expanded again under
            ' another.
            If modGroupButtons.Button.Modifiers.Count > 0 Then
                Me.GetButtonModifiers(modGroupButtons.Button, modGroupBtnNode)
            End If
        Next

        modGroupNode.Expand()

        ' Add nodes to tree view
        tvModifierGroups.Nodes.Add(modGroupNode)

        ' Update modifier designer
        UpdatePOSiDesigner()
    End Sub

    ''' <summary>
    ''' Images are added in key order, giving indexes 0, 1 and 2. The group and modifier nodes use
    ''' index 0 and button nodes use 2. The old list is disposed only after the tree has switched to
    ''' the new one, since every page entry creates fresh lists.
    ''' </summary>
    Private Sub LoadImageList()
        Dim imageList As New ImageList()
        imageList.ImageSize = New System.Drawing.Size(16, 16)

        imageList.Images.Add("ModifierGroup", CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_48x48)
        imageList.Images.Add("ModifierGroupButton", CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_48x48)
        imageList.Images.Add("Modifier", CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_48x48)
        Dim oldImageList As ImageList = tvModifierGroups.ImageList
        tvModifierGroups.ImageList = imageList
        If oldImageList IsNot Nothing Then oldImageList.Dispose()
    End Sub

    ''' <summary>
    ''' Index 0 is the checked image and 1 the unchecked one; every StateImageIndex assignment in
    ''' this page relies on that order.
    ''' </summary>
    Private Sub LoadStateImageList()
        Dim imageList As New ImageList()
        imageList.ImageSize = New System.Drawing.Size(16, 16)

        imageList.Images.Add("Checked", CyvoFen.MELVAVEL.Wizards.Resources.Generic.Images.CheckBoxChecked)
        imageList.Images.Add("Unchecked", CyvoFen.MELVAVEL.Wizards.Resources.Generic.Images.CheckBoxUnchecked)
        Dim oldStateImageList As ImageList = tvModifierGroups.StateImageList
        tvModifierGroups.StateImageList = imageList
        If oldStateImageList IsNot Nothing Then oldStateImageList.Dispose()
    End Sub

    Private Sub SetNextPage()
        Me.NextPage = GetType(ButtonModifierSelectAction)
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Select modifiers"

        ' Only WizardModify gets the "Managing" header; any other mode is treated as adding.
        If (WizardMode = WizardUtilities.WizardMode.WizardModify) Then
            Me.HeaderTitle = String.Format("Managing '{0}' with '{1}' modifier group", Button.Name, Modifier.ModifierGroup.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}' with '{1}' modifier group", Button.Name, Modifier.ModifierGroup.Name)
        End If
    End Sub

    Private m_RecursionTestList As New List(Of System.Guid)
    ''' <summary>
    ''' Builds a read-only subtree under node: one node per modifier of btn, named with its type
    ''' text, and under it one node per group button of that modifier, descending into those
    ''' buttons' own modifiers.
    ''' </summary>
    Private Sub GetButtonModifiers(ByVal btn As Button, ByRef node As TreeNode)
        For Each currentModifier As Modifier In btn.Modifiers
            ' Add the modifier to container node.
            Dim modNode As TreeNode = New TreeNode(ModifierTypeToString(currentModifier.Type), 0, 0)
            modNode.Name = currentModifier.ID.ToString

            ' Add the modifier group buttons to modifier.
            For Each modGroupButtons As ModifierGroupButton In currentModifier.ModifierGroupButtons

                Dim groupBtnNode As TreeNode = New TreeNode(modGroupButtons.Button.Name, 2, 2)
                groupBtnNode.Name = modGroupButtons.ID.ToString

                modNode.Nodes.Add(groupBtnNode)

                ' Add modifiers recursively following recursion protection
                If modGroupButtons.Button.Modifiers.Count > 0 AndAlso modGroupButtons.ButtonId <> btn.ID AndAlso Not m_RecursionTestList.Contains(modGroupButtons.Button.ID) Then
                    ' The button is recorded before descending, so a later path back to it stops
                    ' there. The btn.ID test separately stops a button that lists itself.
                    m_RecursionTestList.Add(modGroupButtons.Button.ID)

                    Me.GetButtonModifiers(modGroupButtons.Button, groupBtnNode)
                End If
            Next

            ' The modifier node is attached only after its whole subtree is complete.
            node.Nodes.Add(modNode)
        Next
    End Sub

    ''' <summary>
    ''' Checks or unchecks node and every tagged descendant, keeping Checked and the state image in
    ''' step. An untagged child is skipped together with everything below it.
    ''' </summary>
    Private Sub SetChildNodeState(ByVal node As TreeNode, ByVal checkedState As Boolean)
        If node.Tag.ToString.Length > 0 Then ' Toggles only checkable node

            ' Selects the node if checked state is true; otherwise unselected.
            node.Checked = checkedState

            ' Checked icon if checked state is true; otherwise unchecked icon.
            If checkedState Then
                node.StateImageIndex = 0
            Else
                node.StateImageIndex = 1
            End If

            For Each child As TreeNode In node.Nodes
                If child.Tag IsNot Nothing Then ' Toggles only checkable node

                    ' Selects the node if checked state is true; otherwise unselected.
                    child.Checked = checkedState

                    ' Checked icon if checked state is true; otherwise unchecked icon.
                    If checkedState Then
                        child.StateImageIndex = 0
                    Else
                        child.StateImageIndex = 1
                    End If

                    SetChildNodeState(child, checkedState)
                End If
            Next child
        End If
    End Sub

    ''' <summary>
    ''' Checking climbs only while the whole sibling level is checked; unchecking clears every
    ''' ancestor unconditionally. Example: with two of three buttons checked, checking the third
    ''' makes its level uniform and the root becomes checked. Unchecking any one of them unchecks
    ''' the root at once.
    ''' </summary>
    Private Sub SetParentNodeState(ByVal node As TreeNode, ByVal checkedState As Boolean)
        node.Checked = checkedState
        If checkedState Then
            node.StateImageIndex = 0

            ' Select the parent only when all siblings are selected.
            If Me.IsLevelStateUniformed(node, True) Then
                If node.Parent IsNot Nothing Then
                    SetParentNodeState(node.Parent, checkedState)
                End If
            End If

        Else
            node.StateImageIndex = 1

            ' UNcheck the parent if ANY child is not selected.
            If node.Parent IsNot Nothing Then
                SetParentNodeState(node.Parent, checkedState)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares every sibling, including node itself, against checkedState without stopping early.
    ''' A node without a parent counts as uniform.
    ''' </summary>
    Private Function IsLevelStateUniformed(ByVal node As TreeNode, ByVal checkedState As Boolean)
        Dim isUniformed As Boolean = True

        If node.Parent IsNot Nothing Then
            For Each peer As TreeNode In node.Parent.Nodes
                'peer.Checked should be eaqual checkState if all siblings are the same state.
                If peer.Checked <> checkedState Then
                    ' Siblings are not even at the same state. Return False.
                    isUniformed = False
                End If
            Next
        End If

        Return isUniformed
    End Function

    ''' <summary>
    ''' Entries are keyed by group-button ID, so a repeated ID keeps its first ScreenButton. The
    ''' ScreenButton ID, ButtonID and properties ID all come from the concept's button with the same
    ''' Guid as the group button's button.
    ''' </summary>
    Private Sub CreateScreenButton(ByVal modGroupButton As Cyvofen.MELVAVEL.DataObjects.ModifierGroupButton)
        If Not ScreenButtonDict.ContainsKey(modGroupButton.ID) Then

            Dim screenBtnID As New Guid(modGroupButton.Button.ID.ToString())
            Dim newScreenButton As New ScreenButton(screenBtnID)
            newScreenButton.ButtonID = Concept.Buttons(New Guid(modGroupButton.Button.ID.ToString)).ID
            newScreenButton.ButtonPropertiesID = Concept.Buttons(New Guid(modGroupButton.Button.ID.ToString)).PropertiesID

            ScreenButtonDict.Add(modGroupButton.ID, newScreenButton)
        End If
    End Sub

    Private Sub UpdatePOSiDesigner()
        Dim index As Integer = 0
        Dim column As Integer = 0

        ' The preview is rebuilt from scratch on each change. Rows and columns are reassigned in
        ' tree order, so unchecking a button moves the later buttons up. PerformButtonLayout
        ' disposes the old designers.

        For Each node As TreeNode In tvModifierGroups.Nodes(Modifier.ModifierGroupId.ToString).Nodes

            If node.Checked Then
                ' The first column takes rows 0 to 11. After that, index resets to 1, so later
                ' columns take rows 1 to 11. Example: with 14 checked buttons, the 13th lands at
                ' column 1, row 1 and the 14th at column 1, row 2.
                If index = 12 Then
                    index = 1
                    column += 1
                End If

                ScreenButtonDict(New Guid(node.Name)).Row = index
                ScreenButtonDict(New Guid(node.Name)).Column = column
                modDesigner.AddButton(ScreenButtonDict(New Guid(node.Name)))
                index += 1
            Else
                ' Unchecked buttons are taken out of the preview but keep their dictionary entry,
                ' so checking them again reuses the same ScreenButton.
                modDesigner.RemoveButton(ScreenButtonDict(New Guid(node.Name)))
            End If

        Next node

        modDesigner.PerformButtonLayout()
    End Sub

    ''' <summary>
    ''' Counts only direct children of the group node, which are the selectable group buttons;
    ''' nested modifier nodes are never counted.
    ''' </summary>
    Private Function GetModifierButtonCount() As Integer
        Dim index As Integer = 0

        For Each node As TreeNode In tvModifierGroups.Nodes(Modifier.ModifierGroupId.ToString).Nodes
            If node.Checked Then
                index += 1
            End If
        Next node

        Return index
    End Function

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' A count of zero adds no message and passes, and more than 55 fails. Validity is simply
    ''' whether the error text ended up empty, and the label is shown exactly when it is not.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = False
        Dim sb As StringBuilder = New StringBuilder()

        ' Check for max number of checked buttons selected
        If GetModifierButtonCount() = 0 Then
        ElseIf GetModifierButtonCount() > 55 Then
            sb.Append(String.Format("* {0}", "You can only select 55 buttons"))
        Else

        End If

        Me.lblErrorMessage.Text = sb.ToString()
        isValid = Me.lblErrorMessage.Text.Length = 0
        Me.lblErrorMessage.Visible = Not isValid

        Return isValid
    End Function

#End Region

End Class
