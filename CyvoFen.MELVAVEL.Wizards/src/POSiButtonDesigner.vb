' A design-surface button that edits one ScreenButton: it shows the stored name, colour and size,
' and writes colour and size changes back to ScreenButton.ButtonProperties. Clicks, focus and
' drags mark it selected and raise ControlSelected. While selected, keys resize, recolour, move or
' delete it, and a context menu offers delete, colour, size, modifier listing and cloning. Layout
' work is handed to the hosting POSiScreenDesigner through CanExpand, Expand, MoveButton,
' DeleteButton and CloneMasterButtonToScreenTiers. ConceptColors is built from the assigned
' Button, so Button must be set before any colour is read or changed.
Imports Cyvofen.MELVAVEL.DataObjects
<System.Serializable()> _
<System.ComponentModel.ToolboxItem(False)> _
Public Class POSiButtonDesigner
    Inherits POSiButton
    ''<summary>
    ''Initializes a New instance with the default styles and content
    ''</summary> 
    Public Sub New()
        ' The menu is built before any Button exists, so the Color submenu starts with the full
        ' POSiButtonColors palette; ColorSelecting replaces those entries with the concept colours
        ' each time the submenu opens.
        CreateMenuStrip()
        Me.ForeColor = Color.White
        'Gets and Sets the controls font
        Font = New Font(Font, FontStyle.Bold)
    End Sub
    Public Sub New(ByVal Button As ScreenButton)
        ' Runs the parameterless constructor first, so the menu, fore colour and bold font exist
        ' before the Button setter applies the stored colour, name and size.
        MyClass.New()
        Me.Button = Button
    End Sub
    ''<summary>
    ''Gets or Sets the Parent screen designer for the control
    ''</summary>
    Overloads Property Parent() As POSiScreenDesigner
        Get
            ' Returns Nothing when the control is hosted anywhere else, such as in a
            ' FlowLayoutPanel. DeleteSelect and the clone handler look one level further up for
            ' that case, and the keyboard handler and the Size menu check for Nothing first.
            If TypeOf MyBase.Parent Is POSiScreenDesigner Then
                Return MyBase.Parent
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As POSiScreenDesigner)
            MyBase.Parent = value
        End Set
    End Property

    ''<summary>
    ''Gets or Sets the Selected State of the control
    ''</summary>
    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Description("Gets or Sets the Selected State of the control")> _
    <System.ComponentModel.Browsable(True)> _
    Property Selected() As Boolean
        Get
            Return m_Selected
        End Get
        Set(ByVal value As Boolean)
            ' Focus gives this control the keyboard, which OnKeyDown needs. Getting focus can also
            ' raise OnEnter, which raises ControlSelected. Invalidate repaints for either state.
            m_Selected = value
            If value = True Then
                Focus()
            End If
            Invalidate()
        End Set
    End Property
    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Description("Gets or Sets the Button Reference")> _
    <System.ComponentModel.Browsable(False)> _
    Property Button() As ScreenButton
        Get
            Return m_Button
        End Get
        Set(ByVal value As ScreenButton)
            ' Assigning Nothing only clears the reference; the displayed colour, text and size
            ' stay as they were.
            m_Button = value
            If Not m_Button Is Nothing Then
                Dim ColorMaps() As ColorMap = Button.Button.Concept.Colors.ToArray
                ' DefaultColor is an index into ConceptColors, where index 0 is the first palette
                ' colour and later indexes follow ConceptColorNumber order. An index outside that
                ' list throws here.
                BackColor = ConceptColors(m_Button.ButtonProperties.DefaultColor)
                ' An empty display name falls back to the underlying button's name. That name is
                ' written into the ScreenButton, so it persists.
                If m_Button.Name.Length = 0 Then m_Button.Name = m_Button.Button.Name
                MyBase.Text = m_Button.Name
                ButtonSize = m_Button.ButtonProperties.DefaultSize
            End If
        End Set
    End Property
    Protected Overloads Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        If Not Button Is Nothing Then
            ' Copies the current ButtonSize into the stored DefaultSize on every resize, so the
            ' saved size follows the control. The null check covers resizes that happen before a
            ' Button is assigned.
            Button.ButtonProperties.DefaultSize = ButtonSize
        End If
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)

        ' Keys are ignored unless the button is selected. Ctrl with numpad plus or minus changes
        ' colour; without Ctrl they change size.
        If Selected = True Then
            Select Case e.KeyCode
                Case Keys.Add
                    If e.Control = False Then
                        If Parent Is Nothing Then Exit Select
                        ' Only the listed sizes grow. There is no case for DoubleHighDoubleWide,
                        ' so plus does nothing at that size.
                        Select Case ButtonSize
                            Case ButtonProperties.ButtonSizes.SingleHighSingleWide

                                ' The parent is asked with the proposed value before ButtonSize
                                ' changes, and Expand runs only after the change. If the next
                                ' value up is refused, the value two above is tried. If both are
                                ' refused, nothing changes.
                                If Parent.CanExpand(Me, ButtonSize + 1) Then
                                    ButtonSize += 1
                                    Parent.Expand(POSiScreenDesigner.ExpandDirection.Right, Me)
                                ElseIf Parent.CanExpand(Me, ButtonSize + 2) Then
                                    ButtonSize += 2
                                    Parent.Expand(POSiScreenDesigner.ExpandDirection.Down, Me)
                                End If
                            Case ButtonProperties.ButtonSizes.SingleHighDoubleWide
                                If Parent.CanExpand(Me, ButtonSize + 2) Then
                                    ButtonSize += 2
                                    Parent.Expand(POSiScreenDesigner.ExpandDirection.Down, Me)
                                ElseIf Parent.CanExpand(Me, ButtonSize + 1) Then
                                    ButtonSize += 1
                                    Parent.Expand(POSiScreenDesigner.ExpandDirection.Down, Me)
                                End If
                            Case ButtonProperties.ButtonSizes.DoubleHighSingleWide
                                If Parent.CanExpand(Me, ButtonSize + 1) Then
                                    ButtonSize += 1
                                    Parent.Expand(POSiScreenDesigner.ExpandDirection.Right, Me)
                                End If
                        End Select
                    Else
                        ChangeColor(1)
                    End If
                Case Keys.Subtract
                    If e.Control = False Then
                        If Parent Is Nothing Then Exit Select
                        ' Shrinking steps ButtonSize down without a CanExpand check and then lets
                        ' the parent reflow. There is no case for SingleHighSingleWide, so minus
                        ' does nothing at that size.
                        Select Case ButtonSize
                            Case ButtonProperties.ButtonSizes.DoubleHighDoubleWide
                                ButtonSize -= 1
                                Parent.Expand(POSiScreenDesigner.ExpandDirection.Right, Me)
                            Case ButtonProperties.ButtonSizes.DoubleHighSingleWide
                                ButtonSize -= 2
                                Parent.Expand(POSiScreenDesigner.ExpandDirection.Down, Me)
                            Case ButtonProperties.ButtonSizes.SingleHighDoubleWide
                                ButtonSize -= 1
                                Parent.Expand(POSiScreenDesigner.ExpandDirection.Right, Me)
                        End Select
                    Else
                        ChangeColor(-1)
                    End If
                Case Keys.Up
                    ' Arrow keys ask the parent to move the button one place in that direction.
                    ' Outside a POSiScreenDesigner they do nothing.
                    If Parent IsNot Nothing Then Parent.MoveButton(Me, POSiScreenDesigner.ExpandDirection.Up)
                Case Keys.Down
                    If Parent IsNot Nothing Then Parent.MoveButton(Me, POSiScreenDesigner.ExpandDirection.Down)
                Case Keys.Left
                    If Parent IsNot Nothing Then Parent.MoveButton(Me, POSiScreenDesigner.ExpandDirection.Left)
                Case Keys.Right
                    If Parent IsNot Nothing Then Parent.MoveButton(Me, POSiScreenDesigner.ExpandDirection.Right)
                Case Keys.Delete
                    ' Uses the same confirmation and parent lookup as the Delete Button menu item.
                    DeleteSelect(Me, System.EventArgs.Empty)
            End Select
        End If
    End Sub
    Protected Overloads Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)

        ' Only a single left click starts a drag; a double click skips it. Selection is marked
        ' without raising ControlSelected. DoDragDrop then carries the control itself as the data
        ' and returns only when the drag ends.
        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 1 Then
            OnSelected(System.EventArgs.Empty, False)

            Me.DoDragDrop(Me, DragDropEffects.Move)
        End If
    End Sub
    Protected Overloads Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)

        ' Raises ControlSelected on release of any mouse button.
        OnSelected(e, True)
    End Sub
    Protected Overloads Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        OnSelected(e, True)
    End Sub
    Protected Overloads Overrides Sub OnQueryContinueDrag(ByVal qcdevent As System.Windows.Forms.QueryContinueDragEventArgs)
        MyBase.OnQueryContinueDrag(qcdevent)

        ' Runs repeatedly while a drag started here is in progress, raising ControlSelected each
        ' time.
        OnSelected(qcdevent, True)
    End Sub
    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Description("Gets the concept colors")> _
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property ConceptColors() As Color()
        Get
            ' The list is built once, on first read, from the Button assigned at that time.
            If m_ConceptColors Is Nothing Then m_ConceptColors = GetConceptColors()
            ' Each read returns a new array, so callers cannot alter the cached list.
            Return m_ConceptColors.ToArray
        End Get
    End Property

    Private m_ConceptColors As List(Of Color) = Nothing
    ''' <summary>
    ''' The first entry is always the first POSiButtonColors colour, followed by one palette colour
    ''' per concept ColorMap in ConceptColorNumber order. For example, maps (number 2 to POS colour
    ''' 5) and (number 1 to POS colour 3) give [palette 0, palette 3, palette 5], so DefaultColor 1
    ''' means palette 3. The same colour can appear twice.
    ''' </summary>
    Private Function GetConceptColors() As List(Of Color)
        Dim _Colors As New List(Of Color)
        Dim POSColor As Color
        POSColor = POSiButtonColors.ToArray()(0)
        _Colors.Add(POSColor)
        'Loop through each concept color and add it in order to the array of colors
        For Each color As ColorMap In Button.Button.Concept.Colors.ToArray.OrderBy(Function(x) x.ConceptColorNumber)
            POSColor = POSiButtonColors.ToArray()(color.POSColorNumber)
            _Colors.Add(POSColor)
        Next
        Return _Colors
    End Function
    Private Sub ColorSelecting(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnuItem As ToolStripMenuItem = sender
        Dim Items As ToolStripItemCollection = mnuItem.DropDownItems
        ' Rebuilt on every opening, so the submenu always lists only the current concept's
        ' colours, each with the palette's name and image.
        Items.Clear()

        'Loop through the array adding an item and attaching an event
        'handler for each.
        For Each Col As Color In ConceptColors
            With Items.Add(POSiButtonColors.ToDictionary()(Col), POSiButtonColors.ToImage(Col), New System.EventHandler(AddressOf ColorSelect))
                .Tag = Col
            End With
        Next

        Items = Nothing

        'Loop through the colors checking the one that matches the controls
        For Each Item As ToolStripMenuItem In mnuItem.DropDownItems
            ' The item whose Tag equals the current BackColor is checked. When the list holds a
            ' colour twice, both items are checked.
            Item.Checked = Object.Equals(Item.Tag, BackColor)
        Next

    End Sub
    Private Sub ColorSelect(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnuItem As ToolStripMenuItem = sender
        ChangeColor(DirectCast(mnuItem.Tag, Color))
    End Sub
    ''' <summary>
    ''' Stores the last index at which the colour occurs in ConceptColors. A colour missing from
    ''' that list stores -1.
    ''' </summary>
    Sub ChangeColor(ByVal NewColor As Color)

        BackColor = NewColor
        Button.ButtonProperties.DefaultColor = Array.LastIndexOf(ConceptColors, NewColor)

    End Sub
    ''' <summary>
    ''' Steps through ConceptColors and wraps at both ends. With 4 colours, +1 from index 3 gives 4,
    ''' which wraps to 0, and -1 from index 0 wraps to 3. If BackColor is not in the list, the start
    ''' index is -1, so +1 lands on 0 and -1 wraps to the last colour.
    ''' </summary>
    Private Sub ChangeColor(ByVal Value As Int32)
        Dim Index As Int32 = Array.LastIndexOf(ConceptColors, BackColor)
        Index += Value

        If Index >= ConceptColors.Length Then
            Index = 0
            BackColor = ConceptColors(0)
        ElseIf Index < 0 Then
            Index = ConceptColors.Length - 1
            BackColor = ConceptColors(Index)
        Else
            BackColor = ConceptColors(Index)
        End If

        Button.ButtonProperties.DefaultColor = Index

    End Sub
    Sub DeleteSelect(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Removal is done by the designer, either the direct parent or the parent of a
        ' FlowLayoutPanel that holds the button. The checks use exact types, so any other
        ' container, including subclasses of those types, leaves the button in place.
        If MsgBox("Are you sure you want to delete the selected button from this screen?" & vbCrLf & "This action can not be un-done.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
            If MyBase.Parent.GetType Is GetType(POSiScreenDesigner) Then
                Parent.DeleteButton(Me)
            ElseIf MyBase.Parent.GetType Is GetType(FlowLayoutPanel) AndAlso MyBase.Parent.Parent.GetType Is GetType(POSiScreenDesigner) Then
                CType(MyBase.Parent.Parent, POSiScreenDesigner).DeleteButton(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Always marks the control selected, which focuses and repaints it; nothing here ever clears
    ''' the selection. With Select true, ControlSelected is raised; otherwise the control only
    ''' repaints again.
    ''' </summary>
    Protected Sub OnSelected(ByVal e As System.EventArgs, ByVal [Select] As Boolean)
        Selected = True
        If [Select] Then
            RaiseEvent ControlSelected(Me, e)
        Else
            Invalidate()
        End If
    End Sub
    Event ControlSelected(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub CreateMenuStrip()
        m_SetupMenu = New ContextMenuStrip
        With m_SetupMenu
            Dim mnuDelete As ToolStripMenuItem
            mnuDelete = New ToolStripMenuItem("Delete Button")
            AddHandler mnuDelete.Click, AddressOf DeleteSelect
            .Items.Add(mnuDelete)

            .Items.Add(New ToolStripSeparator)
            'Add the Color context menu
            Dim mnuColors As New ToolStripMenuItem("Color")
            AddHandler mnuColors.DropDownOpening, AddressOf ColorSelecting
            .Items.Add(mnuColors)

            'Loop through the existing colors loading the respective image
            'into the menu.
            With mnuColors
                ' Keys of the palette dictionary give one item per palette colour, tagged with the
                ' Color that ColorSelect applies.
                For Each Color As Color In POSiButtonColors.ToDictionary().Keys
                    With .DropDownItems.Add(POSiButtonColors.ToDictionary()(Color), POSiButtonColors.ToImage(Color), New System.EventHandler(AddressOf ColorSelect))
                        .Tag = Color
                    End With
                Next
            End With

            .Items.Add(New ToolStripSeparator)

            Dim mnuSize As New ToolStripMenuItem("Size")
            'Add the sizes context menu
            AddHandler mnuSize.DropDownOpening, AddressOf SizeSelecting
            .Items.Add(mnuSize)

            'Add the various sizes
            With mnuSize
                ' The order of these four items matters. SizeSelecting identifies each item by its
                ' position and compares that position with ButtonSize.
                .DropDownItems.Add("Single High, Single Wide", Nothing, New System.EventHandler(AddressOf SizeSelect)).Tag = ButtonProperties.ButtonSizes.SingleHighSingleWide
                .DropDownItems.Add("Double High, Single Wide", Nothing, New System.EventHandler(AddressOf SizeSelect)).Tag = ButtonProperties.ButtonSizes.DoubleHighSingleWide
                .DropDownItems.Add("Single High, Double Wide", Nothing, New System.EventHandler(AddressOf SizeSelect)).Tag = ButtonProperties.ButtonSizes.SingleHighDoubleWide
                .DropDownItems.Add("Double High, Double Wide", Nothing, New System.EventHandler(AddressOf SizeSelect)).Tag = ButtonProperties.ButtonSizes.DoubleHighDoubleWide
            End With

            .Items.Add(New ToolStripSeparator)

            Dim mnuViewModifiersList As New ToolStripMenuItem("View Modifiers")
            ' Shows the names of the buttons in this item's modifier groups.
            AddHandler mnuViewModifiersList.Click, AddressOf ShowModifiersList
            .Items.Add(mnuViewModifiersList)

            .Items.Add(New ToolStripSeparator)

            'Context menu item for cloning the button to the screen tiers
            Dim mnuCloneButtonToMasterButton As New ToolStripMenuItem("Clone Button To Screen Tiers")
            ' Handled by CloneMasterButtonToScreenTiersClick, which asks for confirmation first.
            AddHandler mnuCloneButtonToMasterButton.Click, AddressOf CloneMasterButtonToScreenTiersClick
            .Items.Add(mnuCloneButtonToMasterButton)

        End With
        ContextMenuStrip = m_SetupMenu
    End Sub
    Private Sub SizeSelecting(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim mnuItem As ToolStripMenuItem = sender
        'Loop through the sizes
        If Parent Is Nothing Then
            For Each Item As ToolStripMenuItem In mnuItem.DropDownItems
                Item.Enabled = False
            Next
            Return
        End If
        For Each Item As ToolStripMenuItem In mnuItem.DropDownItems
            Select Case mnuItem.DropDownItems.IndexOf(Item)
                ' The smallest size is always allowed; the other three are enabled only when the
                ' parent says there is room.
                Case 0
                    'Single High Single Wide
                    Item.Enabled = True
                Case 1
                    'Double High Single Wide
                    Item.Enabled = Parent.CanExpand(Me, CType(Item.Tag, ButtonProperties.ButtonSizes))
                Case 2
                    'Single High Double Wide
                    Item.Enabled = Parent.CanExpand(Me, CType(Item.Tag, ButtonProperties.ButtonSizes))
                Case 3
                    'Double High Double Wide
                    Item.Enabled = Parent.CanExpand(Me, CType(Item.Tag, ButtonProperties.ButtonSizes))
                    If Item.Enabled Then
                        Item.Enabled = Parent.CanExpand(Me, CType(Item.Tag, ButtonProperties.ButtonSizes))
                    End If
            End Select
            ' The item's position is compared directly with ButtonSize, so the check mark lands
            ' correctly only when the menu order matches the ButtonSizes numeric values.
            Item.Checked = mnuItem.DropDownItems.IndexOf(Item) = ButtonSize
            ' The current size stays clickable even when the parent reports no room for it.
            If Item.Enabled = False Then Item.Enabled = mnuItem.DropDownItems.IndexOf(Item) = ButtonSize
        Next
    End Sub
    Private Sub ShowModifiersList(ByVal sender As Object, ByVal e As EventArgs)
        ' Collects the name of every button in every modifier group of every modifier, one per
        ' line. No message appears when there is nothing to list.
        If Button.Button.Modifiers.Count > 0 Then
            Dim mlist As New System.Text.StringBuilder

            For Each m As Modifier In Button.Button.Modifiers
                For Each btn As ModifierGroupButton In m.ModifierGroupButtons
                    mlist.Append(btn.Button.Name).Append(System.Environment.NewLine)
                Next
            Next

            If mlist.Length > 0 Then MessageBox.Show(mlist.ToString, "Modifiers", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub SizeSelect(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnuItem As ToolStripMenuItem = sender
        ' The chosen size is applied first, then the parent reflows to the right, or downward for
        ' DoubleHighSingleWide only. ButtonModified then tells the designer that the layout
        ' changed.
        Me.ButtonSize = CType(mnuItem.Tag, ButtonProperties.ButtonSizes)
        Select Case ButtonSize
            Case ButtonProperties.ButtonSizes.SingleHighSingleWide, ButtonProperties.ButtonSizes.SingleHighDoubleWide, ButtonProperties.ButtonSizes.DoubleHighDoubleWide
                Parent.Expand(POSiScreenDesigner.ExpandDirection.Right, Me)
            Case ButtonProperties.ButtonSizes.DoubleHighSingleWide
                Parent.Expand(POSiScreenDesigner.ExpandDirection.Down, Me)
        End Select
        Parent.ButtonModified()
    End Sub

    Private Sub CloneMasterButtonToScreenTiersClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Are you sure you want to clone the selected button to the screen tiers" & vbCrLf & "This action can not be un-done.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "This action can not be un-done.") = MsgBoxResult.Yes Then
            ' Uses the same two-level parent lookup as DeleteSelect, so outside those two exact
            ' containers nothing is cloned.
            If MyBase.Parent.GetType Is GetType(POSiScreenDesigner) Then
                Parent.CloneMasterButtonToScreenTiers(Me)
            ElseIf MyBase.Parent.GetType Is GetType(FlowLayoutPanel) AndAlso MyBase.Parent.Parent.GetType Is GetType(POSiScreenDesigner) Then
                CType(MyBase.Parent.Parent, POSiScreenDesigner).CloneMasterButtonToScreenTiers(Me)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The context menu built by CreateMenuStrip and assigned as this control's ContextMenuStrip.
    ''' </summary>
    Private WithEvents m_SetupMenu As ContextMenuStrip = Nothing
    Private m_Selected As Boolean = False
    ''' <summary>
    ''' The persisted screen-button data that this control displays and edits.
    ''' </summary>
    Private m_Button As ScreenButton = Nothing
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        'Change the forecolor off white (default) when the button is disabled.
        If Not Enabled Then
            ForeColor = Color.Gray
        Else
            ForeColor = Color.White
        End If

        MyBase.OnPaint(e)
    End Sub


End Class
