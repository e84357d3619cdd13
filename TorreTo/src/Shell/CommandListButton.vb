Namespace Shell

    ''' <summary>
    ''' An entry of the task list: a heading link (with image) and sub links below it. Clicking
    ''' raises LinkClicked with the link's value, or "" for the heading.
    ''' </summary>
    Public Class CommandListButton
        Inherits FlowLayoutPanel

        ''' <summary>
        ''' Raised with "" when the heading is clicked and with the link's Value when a sub link is
        ''' clicked; both paths end in a new CommandLinkClickEventArgs.
        ''' </summary>
        Public Event LinkClicked(ByVal sender As Object, ByVal e As CommandLinkClickEventArgs)

        Private ReadOnly m_Heading As New LinkLabel
        Private ReadOnly m_Picture As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize}
        Private ReadOnly m_SubItems As CommandListLinkCollection

        Public Sub New(ByVal text As String, ByVal name As String)
            Me.New(text, Nothing, name)
        End Sub

        ''' <summary>
        ''' Order matters: the heading panel goes into Controls first, and the top-down flow then
        ''' places each sub link below it. m_SubItems is created last, so no link can be added
        ''' before the heading exists.
        ''' </summary>
        Public Sub New(ByVal text As String, ByVal image As Image, ByVal name As String)
            Me.Name = name
            Me.Text = text
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            AutoSize = True
            Margin = New Padding(3, 3, 3, 9)
            m_Heading.Text = text
            m_Heading.AutoSize = True
            m_Heading.Font = New Font(m_Heading.Font, FontStyle.Bold)
            m_Heading.Anchor = AnchorStyles.Left
            ' The lambda ignores the LinkLabel's own arguments; a heading click always reports "",
            ' which handlers use to tell it from a sub link.
            AddHandler m_Heading.LinkClicked, Sub() RaiseEvent LinkClicked(Me, New CommandLinkClickEventArgs(""))
            ' This inner panel keeps its default left-to-right flow, so the picture stands left of
            ' the heading text on one line.
            Dim heading As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = New Padding(0)}
            heading.Controls.Add(m_Picture)
            heading.Controls.Add(m_Heading)
            Controls.Add(heading)
            ' Set through the property rather than the field, so a Nothing image also hides the
            ' PictureBox.
            Me.Image = image
            m_SubItems = New CommandListLinkCollection(Me)
        End Sub

        Public Property Image() As Image
            Get
                Return m_Picture.Image
            End Get
            Set(ByVal value As Image)
                m_Picture.Image = value
                ' A hidden PictureBox is left out of the flow layout, so a button without an image
                ' shows only its heading link.
                m_Picture.Visible = value IsNot Nothing
            End Set
        End Property

        Public ReadOnly Property SubItems() As CommandListLinkCollection
            Get
                Return m_SubItems
            End Get
        End Property

        ''' <summary>Clicks the heading ("") or the link with this value, as the user would.</summary>
        Public Sub PerformClick(ByVal value As String)
            ' Sub links route their clicks through here, so code calling PerformClick("x") acts
            ' exactly like a click on the link whose Value is "x".
            RaiseEvent LinkClicked(Me, New CommandLinkClickEventArgs(value))
        End Sub

        Public Class CommandListLinkCollection
            Inherits System.Collections.ObjectModel.Collection(Of CommandListLink)

            Private ReadOnly m_Owner As CommandListButton

            Friend Sub New(ByVal owner As CommandListButton)
                m_Owner = owner
            End Sub

            ''' <summary>
            ''' Add and Insert both arrive here. The LinkLabel is always appended to the owner's
            ''' Controls, so on screen links stand in the order they were added, whatever the index.
            ''' </summary>
            Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As CommandListLink)
                MyBase.InsertItem(index, item)
                ' The left margin of 16 indents each sub link under the heading.
                Dim link As New LinkLabel With {.Text = item.Text, .AutoSize = True, .Margin = New Padding(16, 0, 0, 0)}
                ' The lambda captures this item, so the click passes item.Value as it was when the
                ' link was added.
                AddHandler link.LinkClicked, Sub() m_Owner.PerformClick(item.Value)
                m_Owner.Controls.Add(link)
            End Sub
        End Class

        Public Class CommandListLink
            Public ReadOnly Text As String
            Public ReadOnly Value As String

            Public Sub New(ByVal text As String, ByVal value As String)
                Me.Text = text
                Me.Value = value
            End Sub
        End Class

        ''' <summary>
        ''' Value is "" for the heading, otherwise the value of the clicked CommandListLink.
        ''' </summary>
        Public Class CommandLinkClickEventArgs
            Inherits EventArgs

            Public ReadOnly Value As String

            Public Sub New(ByVal value As String)
                Me.Value = value
            End Sub
        End Class
    End Class

    ''' <summary>A page of the navigation bar ("OutlookBar" site).</summary>
    Public Class NavigationPaneElement
        ''' <summary>
        ''' Title, image and control are set once in the constructor and only read afterwards.
        ''' </summary>
        Private ReadOnly m_Title As String
        Private ReadOnly m_Image As Image
        Private ReadOnly m_Control As Control

        Public Sub New(ByVal title As String, ByVal image As Image, ByVal control As Control)
            m_Title = title
            m_Image = image
            m_Control = control
        End Sub

        Public ReadOnly Property Title() As String
            Get
                Return m_Title
            End Get
        End Property

        Public ReadOnly Property Image() As Image
            Get
                Return m_Image
            End Get
        End Property

        Public ReadOnly Property Control() As Control
            Get
                Return m_Control
            End Get
        End Property
    End Class

End Namespace
