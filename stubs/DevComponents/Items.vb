' Stand-in for the ribbon and toolbar items of the DevComponents DotNetBar library (BaseItem,
' ButtonItem, Office2007StartButton, ItemContainer, LabelItem, CheckBoxItem, TextBoxItem,
' ComboBoxItem, RibbonTabItem, QatCustomizeItem): each item wraps a WinForms ToolStripItem that
' does the work (click, check, text entry, selection) and is shown by the stand-in bars.

Namespace DotNetBar

    ''' <summary>The items of a bar, ribbon or item; changes are shown at once.</summary>
    Public Class SubItemsCollection
        Inherits CollectionBase

        Private ReadOnly m_OnChanged As Action

        Friend Sub New(ByVal onChanged As Action)
            m_OnChanged = onChanged
        End Sub

        Public Function Add(ByVal item As BaseItem) As Integer
            Return List.Add(item)
        End Function

        Public Sub AddRange(ByVal items() As BaseItem)
            For Each item As BaseItem In items
                List.Add(item)
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As BaseItem
            Get
                Return DirectCast(List(index), BaseItem)
            End Get
        End Property

        Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
            m_OnChanged()
        End Sub

        Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
            m_OnChanged()
        End Sub

        Protected Overrides Sub OnClearComplete()
            m_OnChanged()
        End Sub

        ''' <summary>Puts the items' tool strip items (containers: their contents) into target.</summary>
        Friend Sub ShowIn(ByVal target As ToolStripItemCollection)
            target.Clear()
            For Each i As BaseItem In List
                i.AddTo(target)
            Next
        End Sub

    End Class

    ''' <summary>Base of all items: a component wrapping a ToolStripItem.</summary>
    <ToolboxItem(False)>
    Public Class BaseItem
        Inherits Component

        Private ReadOnly m_Strip As ToolStripItem
        Private ReadOnly m_SubItems As SubItemsCollection

        Public Event Click As EventHandler
        Public Event EnabledChanged As EventHandler

        Public Sub New()
            m_Strip = CreateStripItem()
            m_SubItems = New SubItemsCollection(AddressOf OnSubItemsChanged)
            AddHandler m_Strip.EnabledChanged, Sub(s, e) RaiseEvent EnabledChanged(Me, e)
            AddHandler m_Strip.Click, Sub(s, e) If Not ClickIsSelection Then OnClick(e)
        End Sub

        ''' <summary>The tool strip item doing the work.</summary>
        Protected Overridable Function CreateStripItem() As ToolStripItem
            Return New ToolStripButton()
        End Function

        Friend ReadOnly Property StripItem As ToolStripItem
            Get
                Return m_Strip
            End Get
        End Property

        Protected Overridable ReadOnly Property ClickIsSelection As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Sub OnClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Public Property Name As String
            Get
                Return m_Strip.Name
            End Get
            Set(ByVal value As String)
                m_Strip.Name = value
            End Set
        End Property

        Public Overridable Property Text As String
            Get
                Return m_Strip.Text
            End Get
            Set(ByVal value As String)
                m_Strip.Text = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Strip.Enabled
            End Get
            Set(ByVal value As Boolean)
                m_Strip.Enabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Strip.Available
            End Get
            Set(ByVal value As Boolean)
                m_Strip.Available = value
            End Set
        End Property

        Public Property Tooltip As String
            Get
                Return m_Strip.ToolTipText
            End Get
            Set(ByVal value As String)
                m_Strip.ToolTipText = value
            End Set
        End Property

        Public Property Tag As Object
        Public Property BeginGroup As Boolean
        ''' <summary>
        ''' Stretch, CanCustomize, ShowSubItems, AutoCollapseOnClick and ClickAutoRepeat are stored
        ''' only; a held button raises Click once, not repeatedly as in DotNetBar with
        ''' ClickAutoRepeat.
        ''' </summary>
        Public Property Stretch As Boolean
        Public Property CanCustomize As Boolean = True
        Public Property ShowSubItems As Boolean = True
        Public Property AutoCollapseOnClick As Boolean = True
        Public Property ClickAutoRepeat As Boolean

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return m_SubItems
            End Get
        End Property

        ''' <summary>Adds this item to target, after a separator when it begins a group.</summary>
        Friend Overridable Sub AddTo(ByVal target As ToolStripItemCollection)
            If BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
            target.Add(m_Strip)
        End Sub

        Protected Overridable Sub OnSubItemsChanged()
            Dim dd As ToolStripDropDownItem = TryCast(m_Strip, ToolStripDropDownItem)
            If dd IsNot Nothing Then m_SubItems.ShowIn(dd.DropDownItems)
        End Sub

    End Class

    ''' <summary>A command button; with sub-items it opens them as a menu.</summary>
    Public Class ButtonItem
        Inherits BaseItem

        Protected Overrides Function CreateStripItem() As ToolStripItem
            Return New ToolStripMenuItem()
        End Function

        Private ReadOnly Property Menu As ToolStripMenuItem
            Get
                Return DirectCast(StripItem, ToolStripMenuItem)
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return Menu.Checked
            End Get
            Set(ByVal value As Boolean)
                Menu.Checked = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return Menu.Image
            End Get
            Set(ByVal value As Image)
                Menu.Image = value
            End Set
        End Property

        ''' <summary>
        ''' Stored only: every button looks the same whatever its style, image position or colour
        ''' table, unlike DotNetBar.
        ''' </summary>
        Public Property ButtonStyle As eButtonStyle
        Public Property ImagePosition As eImagePosition
        Public Property ColorTable As eButtonColor
        Public Property SubItemsExpandWidth As Integer

    End Class

    ''' <summary>The round application button of the ribbon; its sub-items form the start menu.</summary>
    Public Class Office2007StartButton
        Inherits ButtonItem

        ''' <summary>
        ''' Stored only; not applied by this stub.
        ''' </summary>
        Public Property AutoExpandOnClick As Boolean
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property ImagePaddingHorizontal As Integer
        Public Property ImagePaddingVertical As Integer

    End Class

    ''' <summary>Groups items; they are shown in place of the container.</summary>
    Public Class ItemContainer
        Inherits BaseItem

        Private m_Target As ToolStripItemCollection

        ''' <summary>
        ''' Layout settings are stored only: the sub-items are laid out flat in the parent strip,
        ''' not in their own box as in DotNetBar.
        ''' </summary>
        Public Property LayoutOrientation As eOrientation
        Public Property MinimumSize As Size
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property HorizontalItemAlignment As eHorizontalItemsAlignment
        Public Property ItemSpacing As Integer

        Friend Overrides Sub AddTo(ByVal target As ToolStripItemCollection)
            m_Target = target
            If BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
            For Each i As BaseItem In SubItems
                i.AddTo(target)
            Next
        End Sub

        ''' <summary>
        ''' Sub-items removed from the container stay on the strip it was shown in, and new ones go
        ''' at the strip's end rather than next to the other sub-items.
        ''' </summary>
        Protected Overrides Sub OnSubItemsChanged()
            If m_Target IsNot Nothing Then
                For Each i As BaseItem In SubItems
                    If Not m_Target.Contains(i.StripItem) Then i.AddTo(m_Target)
                Next
            End If
        End Sub

    End Class

    ''' <summary>A caption.</summary>
    Public Class LabelItem
        Inherits BaseItem

        Protected Overrides Function CreateStripItem() As ToolStripItem
            Return New ToolStripLabel()
        End Function

        ''' <summary>
        ''' Stored only; no border is drawn.
        ''' </summary>
        Public Property BorderType As eBorderType
        Public Property BorderSide As eBorderSide

        Public Property PaddingLeft As Integer
            Get
                Return StripItem.Padding.Left
            End Get
            Set(ByVal value As Integer)
                StripItem.Padding = New Padding(value, StripItem.Padding.Top, StripItem.Padding.Right, StripItem.Padding.Bottom)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return StripItem.Width
            End Get
            Set(ByVal value As Integer)
                StripItem.AutoSize = False
                StripItem.Width = value
            End Set
        End Property

    End Class

    ''' <summary>A check box.</summary>
    Public Class CheckBoxItem
        Inherits BaseItem

        Public Event CheckedChanged(ByVal sender As Object, ByVal e As CheckBoxChangeEventArgs)

        Public Sub New()
            Dim b As ToolStripButton = DirectCast(StripItem, ToolStripButton)
            ' Shown as a toggle button with text, not as a check box with a mark as in DotNetBar.
            b.CheckOnClick = True
            b.DisplayStyle = ToolStripItemDisplayStyle.Text
            AddHandler b.CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs())
        End Sub

        Public Property Checked As Boolean
            Get
                Return DirectCast(StripItem, ToolStripButton).Checked
            End Get
            Set(ByVal value As Boolean)
                DirectCast(StripItem, ToolStripButton).Checked = value
            End Set
        End Property

    End Class

    ''' <summary>A text entry box; Text is its caption, ControlText what was typed.</summary>
    Public Class TextBoxItem
        Inherits BaseItem

        ''' <summary>
        ''' The caption is stored only and never shown, so AlwaysShowCaption has no effect here.
        ''' </summary>
        Private m_Caption As String = String.Empty

        Public Event InputTextChanged(ByVal sender As Object)

        Public Sub New()
            AddHandler Box.TextChanged, Sub(s, e) RaiseEvent InputTextChanged(Me)
        End Sub

        Protected Overrides Function CreateStripItem() As ToolStripItem
            Return New ToolStripTextBox()
        End Function

        Private ReadOnly Property Box As ToolStripTextBox
            Get
                Return DirectCast(StripItem, ToolStripTextBox)
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = value
            End Set
        End Property

        Public Property ControlText As String
            Get
                Return Box.Text
            End Get
            Set(ByVal value As String)
                Box.Text = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return Box.MaxLength
            End Get
            Set(ByVal value As Integer)
                Box.MaxLength = value
            End Set
        End Property

        Public Property SelectedText As String
            Get
                Return Box.SelectedText
            End Get
            Set(ByVal value As String)
                Box.SelectedText = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return Box.SelectionLength
            End Get
            Set(ByVal value As Integer)
                Box.SelectionLength = value
            End Set
        End Property

        Public Property SelectionStart As Integer
            Get
                Return Box.SelectionStart
            End Get
            Set(ByVal value As Integer)
                Box.SelectionStart = value
            End Set
        End Property

        Public Property TextBoxWidth As Integer
            Get
                Return Box.Width
            End Get
            Set(ByVal value As Integer)
                Box.AutoSize = False
                Box.Width = value
            End Set
        End Property

        ''' <summary>
        ''' Stored only; not applied by this stub.
        ''' </summary>
        Public Property AlwaysShowCaption As Boolean
        Public Property MenuVisibility As eMenuVisibility
        Public Property RecentlyUsed As Boolean

    End Class

    ''' <summary>A drop-down list; Click is raised when an entry is selected, by the user or by setting SelectedIndex or SelectedItem.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem

        ''' <summary>
        ''' The caption is stored only and never shown.
        ''' </summary>
        Private m_Caption As String = String.Empty

        Public Sub New()
            Combo.DropDownStyle = ComboBoxStyle.DropDownList
            AddHandler Combo.ComboBox.SelectedIndexChanged, Sub(s, e) If Combo.SelectedIndex >= 0 Then OnClick(e)
        End Sub

        Protected Overrides Function CreateStripItem() As ToolStripItem
            Return New ToolStripComboBox()
        End Function

        Protected Overrides ReadOnly Property ClickIsSelection As Boolean
            Get
                Return True
            End Get
        End Property

        Private ReadOnly Property Combo As ToolStripComboBox
            Get
                Return DirectCast(StripItem, ToolStripComboBox)
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = value
            End Set
        End Property

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return Combo.Items
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Combo.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return Combo.SelectedItem
            End Get
            Set(ByVal value As Object)
                Combo.SelectedItem = value
            End Set
        End Property

        Public Property ComboWidth As Integer
            Get
                Return Combo.Width
            End Get
            Set(ByVal value As Integer)
                Combo.AutoSize = False
                Combo.Width = value
            End Set
        End Property

        Public Property ItemHeight As Integer
            Get
                Return Combo.ComboBox.ItemHeight
            End Get
            Set(ByVal value As Integer)
                Combo.ComboBox.ItemHeight = value
            End Set
        End Property

    End Class

    ''' <summary>A ribbon tab: checking it shows its Panel in the ribbon.</summary>
    Public Class RibbonTabItem
        Inherits BaseItem

        Private m_Panel As RibbonPanel

        Public Sub New()
            AddHandler StripItem.Click, Sub(s, e) Checked = True
        End Sub

        Public Property Panel As RibbonPanel
            Get
                Return m_Panel
            End Get
            Set(ByVal value As RibbonPanel)
                m_Panel = value
                If m_Panel IsNot Nothing Then m_Panel.Visible = Checked
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return DirectCast(StripItem, ToolStripButton).Checked
            End Get
            Set(ByVal value As Boolean)
                DirectCast(StripItem, ToolStripButton).Checked = value
                If m_Panel IsNot Nothing Then m_Panel.Visible = value
                If value AndAlso StripItem.Owner IsNot Nothing Then
                    For Each other As ToolStripItem In StripItem.Owner.Items
                        Dim tab As RibbonTabItem = TryCast(other.Tag, RibbonTabItem)
                        If tab IsNot Nothing AndAlso tab IsNot Me Then tab.Checked = False
                    Next
                End If
            End Set
        End Property

        Friend Overrides Sub AddTo(ByVal target As ToolStripItemCollection)
            StripItem.Tag = Me
            MyBase.AddTo(target)
        End Sub

    End Class

    ''' <summary>The customise button of the quick access toolbar (nothing to customise here).</summary>
    Public Class QatCustomizeItem
        Inherits BaseItem

        Public Sub New()
            ' Hidden always: this stub offers no customise menu, unlike DotNetBar.
            StripItem.Available = False
        End Sub

    End Class

End Namespace
