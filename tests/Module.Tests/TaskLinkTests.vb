Imports TorreTo.Shell

''' <summary>The module's links in the shell's task list.</summary>
Public Class TaskLinkTests

    <Fact>
    Public Sub ButtonAndCompLinksNameWhatTheyAddAndManage()
        Dim tasks As Control = Behind.Find(Of CommandListButton)(Behind.Shell).Parent
        Dim links = tasks.Controls.OfType(Of CommandListButton)().SelectMany(Function(b) b.SubItems).Select(Function(l) l.Text)
        Assert.Contains("Add a button", links)
        Assert.Contains("Manage a comp", links)
    End Sub

End Class
