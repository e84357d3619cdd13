' Stand-in for the forms, bars and panels of the DevComponents DotNetBar library
' (Office2007Form, Office2007RibbonForm, RibbonControl, RibbonPanel, RibbonBar, Bar,
' ExpandablePanel, ButtonX, SuperTooltip, SuperTooltipInfo): thin classes over WinForms forms,
' panels, buttons and ToolStrips, which show the items and do the work.

Namespace DotNetBar

    ''' <summary>A form in the Office 2007 look.</summary>
    Public Class Office2007Form
        Inherits Form
    End Class

    ''' <summary>The form hosting a ribbon.</summary>
    Public Class Office2007RibbonForm
        Inherits Form

        ''' <summary>
        ''' Stored only: this stub draws no glass, unlike DotNetBar.
        ''' </summary>
        Public Property EnableGlass As Boolean
    End Class

    ''' <summary>A control showing items on a ToolStrip, with its Text as a caption below.</summary>
    Public MustInherit Class ItemBar
        Inherits Control

        Private ReadOnly m_Strip As New ToolStrip() With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .LayoutStyle = ToolStripLayoutStyle.Flow}
        Private ReadOnly m_Items As SubItemsCollection

        Protected Sub New()
            m_Items = New SubItemsCollection(Sub() m_Items.ShowIn(m_Strip.Items))
            Controls.Add(m_Strip)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return m_Items
            End Get
        End Property

        Protected ReadOnly Property Strip As ToolStrip
            Get
                Return m_Strip
            End Get
        End Property

        ''' <summary>
        ''' Stored only: the look never changes and no key is checked, unlike DotNetBar.
        ''' </summary>
        Public Property Style As eDotNetBarStyle
        Public Property CanCustomize As Boolean
        Public Property LicenseKey As String

    End Class

    ''' <summary>A group of commands on a ribbon tab, captioned with its Text.</summary>
    Public Class RibbonBar
        Inherits ItemBar

        Private ReadOnly m_Caption As New Label() With {.Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Controls.Add(m_Caption)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            m_Caption.Text = Text
        End Sub

        Public Property LayoutOrientation As eOrientation
            Get
                Return If(Strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow, eOrientation.Vertical, eOrientation.Horizontal)
            End Get
            Set(ByVal value As eOrientation)
                Strip.LayoutStyle = If(value = eOrientation.Vertical, ToolStripLayoutStyle.VerticalStackWithOverflow, ToolStripLayoutStyle.Flow)
            End Set
        End Property

        ''' <summary>
        ''' Stored only: groups never collapse or reorder when the ribbon narrows, unlike DotNetBar.
        ''' </summary>
        Public Property AutoOverflowEnabled As Boolean
        Public Property ResizeOrderIndex As Integer

    End Class

    ''' <summary>A tool or status bar.</summary>
    Public Class Bar
        Inherits ItemBar
        Implements ISupportInitialize

        ''' <summary>
        ''' Stored only; a stretched bar does not fill its dock side here.
        ''' </summary>
        Public Property BarType As eBarType
        Public Property Stretch As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub
    End Class

    ''' <summary>The panel of a ribbon tab.</summary>
    Public Class RibbonPanel
        Inherits Panel

        Public Property ColorSchemeStyle As eDotNetBarStyle
    End Class

    ''' <summary>
    ''' The ribbon: a strip with the quick access items and the tabs (Items); the panel of the
    ''' checked tab fills the rest.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control

        Private ReadOnly m_Strip As New ToolStrip() With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly m_Items As SubItemsCollection
        Private ReadOnly m_QuickItems As SubItemsCollection

        Public Sub New()
            m_Items = New SubItemsCollection(AddressOf Rebuild)
            m_QuickItems = New SubItemsCollection(AddressOf Rebuild)
            Controls.Add(m_Strip)
        End Sub

        Private Sub Rebuild()
            m_Strip.Items.Clear()
            ' Unlike DotNetBar, which shows quick access items in the caption, this stub puts them
            ' on the tab strip, ahead of the tabs.
            For Each i As BaseItem In m_QuickItems
                i.AddTo(m_Strip.Items)
            Next
            If m_QuickItems.Count > 0 AndAlso m_Items.Count > 0 Then m_Strip.Items.Add(New ToolStripSeparator())
            For Each i As BaseItem In m_Items
                i.AddTo(m_Strip.Items)
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is RibbonPanel Then
                e.Control.Dock = DockStyle.Fill
                e.Control.BringToFront()
            End If
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property QuickToolbarItems As SubItemsCollection
            Get
                Return m_QuickItems
            End Get
        End Property

        ''' <summary>
        ''' Maps to Control.Text, which this stub never draws.
        ''' </summary>
        Public Property TitleText As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' Stored only; no caption, key tips or tab group row is drawn.
        ''' </summary>
        Public Property CaptionVisible As Boolean
        Public Property CanCustomize As Boolean
        Public Property KeyTipsFont As Font
        Public Property Style As eDotNetBarStyle
        Public Property TabGroupHeight As Integer

    End Class

    ''' <summary>A panel with a title bar that collapses it to the title and expands it again.</summary>
    Public Class ExpandablePanel
        Inherits Panel

        Private ReadOnly m_Title As New Label() With {.Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(4, 0, 0, 0)}
        Private m_Expanded As Boolean = True
        Private m_ExpandedBounds As Rectangle

        Public Sub New()
            Controls.Add(m_Title)
            ' No expand button is drawn, unlike DotNetBar, so ExpandButtonVisible does nothing;
            ' the user can collapse the panel only by clicking the title while ExpandOnTitleClick
            ' is set.
            AddHandler m_Title.Click, Sub() If ExpandOnTitleClick Then Expanded = Not Expanded
        End Sub

        Public Property TitleText As String
            Get
                Return m_Title.Text
            End Get
            Set(ByVal value As String)
                m_Title.Text = value
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return m_Expanded
            End Get
            Set(ByVal value As Boolean)
                If value = m_Expanded Then Return
                If Not value Then m_ExpandedBounds = Bounds
                m_Expanded = value
                If value Then
                    If Not m_ExpandedBounds.IsEmpty Then Height = m_ExpandedBounds.Height
                Else
                    Height = m_Title.Height
                End If
            End Set
        End Property

        Public Property ExpandedBounds As Rectangle
            Get
                Return If(m_Expanded, Bounds, m_ExpandedBounds)
            End Get
            Set(ByVal value As Rectangle)
                m_ExpandedBounds = value
            End Set
        End Property

        Public Property ExpandOnTitleClick As Boolean
        Public Property ExpandButtonVisible As Boolean = True
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property ColorScheme As New ColorScheme
        Public ReadOnly Property Style As New ItemStyle
        Public ReadOnly Property TitleStyle As New ItemStyle

    End Class

    ''' <summary>A push button in the Office 2007 look.</summary>
    Public Class ButtonX
        Inherits System.Windows.Forms.Button
    End Class

    ''' <summary>Header, body and footer of a rich tooltip, shown as lines of text.</summary>
    Public Class SuperTooltipInfo

        Private ReadOnly m_Text As String

        ''' <summary>
        ''' Images, colour, visibility flags and custom size are ignored; the tooltip is plain text.
        ''' </summary>
        Public Sub New(ByVal headerText As String, ByVal footerText As String, ByVal bodyText As String, ByVal bodyImage As Image, ByVal footerImage As Image, ByVal color As eTooltipColor)
            m_Text = String.Join(Environment.NewLine, New String() {headerText, bodyText, footerText}.Where(Function(s) Not String.IsNullOrEmpty(s)))
        End Sub

        Public Sub New(ByVal headerText As String, ByVal footerText As String, ByVal bodyText As String, ByVal bodyImage As Image, ByVal footerImage As Image, ByVal color As eTooltipColor, ByVal footerVisible As Boolean, ByVal headerVisible As Boolean, ByVal customSize As Size)
            Me.New(headerText, footerText, bodyText, bodyImage, footerImage, color)
        End Sub

        Public Overrides Function ToString() As String
            Return m_Text
        End Function

    End Class

    ''' <summary>Gives items and controls a tooltip built from a SuperTooltipInfo.</summary>
    Public Class SuperTooltip
        Inherits Component

        Private ReadOnly m_ToolTip As New ToolTip()

        Public Property LicenseKey As String

        Public Sub SetSuperTooltip(ByVal item As Object, ByVal info As SuperTooltipInfo)
            Dim text As String = info.ToString()
            If TypeOf item Is BaseItem Then
                DirectCast(item, BaseItem).Tooltip = text
            ElseIf TypeOf item Is Control Then
                m_ToolTip.SetToolTip(DirectCast(item, Control), text)
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then m_ToolTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
