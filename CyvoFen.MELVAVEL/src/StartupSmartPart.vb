' Startup task panel. AddItem places a tile in a named group and stores a command string in the
' tile's Tag. A click on a single selected tile raises CommandClick with that string. The "show at
' startup" check box is loaded from UserSettings.ShowTaskListOnStartup in the constructor and
' written back when it changes.
Imports System.Windows.Forms
Imports TorreTo.CompositeUI.SmartParts
<SmartPart()> _
Public Class StartupSmartPart

    ''' <summary>
    ''' Carries the command string of the clicked tile; it is empty unless a value is given.
    ''' </summary>
    Public Class StartupSmartPartEventArgs
        Inherits EventArgs
        Private m_Command As String = String.Empty
        Public Sub New(ByVal CommandString As String)
            m_Command = CommandString
        End Sub
        Public ReadOnly Property Command() As String
            Get
                Return m_Command
            End Get
        End Property
    End Class

    Public Event CommandClick As EventHandler(Of StartupSmartPartEventArgs)
    Protected Sub OnItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvTasks.Click
        If lvTasks.SelectedItems.Count = 1 Then
            ' The sender is the clicked item. Tag.ToString needs a Tag, and AddItem always sets
            ' one.
            RaiseEvent CommandClick(lvTasks.SelectedItems(0), New StartupSmartPartEventArgs(lvTasks.SelectedItems(0).Tag.ToString()))
        End If
    End Sub

    ''' <summary>
    ''' The setter ignores its value, so the caption never changes.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return "Change Management Startup"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public ReadOnly Property Icon() As System.Drawing.Image
        Get
            Return My.Resources.StartupImage
        End Get
    End Property


    ''' <summary>
    ''' The image is keyed by the item text. A group is created the first time its name is used,
    ''' with that name as both key and header.
    ''' </summary>
    Public Function AddItem(ByVal Group As String, ByVal Text As String, ByVal Icon As System.Drawing.Image, ByVal Command As String) As ListViewItem
        Dim lvi As ListViewItem = lvTasks.Items.Add(Text)
        With lvi
            .ImageList.Images.Add(Text, Icon)
            .ImageKey = Text
            .Text = Text
            .Tag = Command
            If lvTasks.Groups(Group) Is Nothing Then
                Call lvTasks.Groups.Add(Group, Group)
            End If
            .Group = lvTasks.Groups(Group)
            .ListView.TileSize = New System.Drawing.Size(250, 32)
        End With

        Return lvi
    End Function

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        imlTaskImages.ImageSize = New Size(24, 24)
        ' Setting Checked here raises CheckedChanged, but Parent is still Nothing during
        ' construction, so the handler does not save back the value just read.
        ckShowAtStartup.Checked = UserSettings.ShowTaskListOnStartup
    End Sub

    Private Sub ckShowAtStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckShowAtStartup.CheckedChanged
        If Me.Parent IsNot Nothing Then
            UserSettings.ShowTaskListOnStartup = ckShowAtStartup.Checked
        End If
    End Sub
End Class
