Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards

''' <summary>
''' The wizard framework hosting part CyvoFen.MELVAVEL.Wizards's application pages, driven as a user drives it.
''' </summary>
Public Class WizardTests

    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso match(DirectCast(c, T)) Then Return DirectCast(c, T)
            Dim inner As T = Find(c, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Shared Sub Click(ByVal wizard As AeroWizard, ByVal text As String)
        Find(Of System.Windows.Forms.Button)(wizard, Function(b) b.Text = text).PerformClick()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    <Fact>
    Public Sub PagesWriteTheSessionForwardAndBackAndItOutlivesTheDialog()
        Dim wizard As New AeroWizard()
        wizard.Frame.WizardSession("ApplicationRef") = New Application()
        wizard.Frame.Go(GetType(ApplicationEnterName))
        wizard.Show()
        System.Windows.Forms.Application.DoEvents()
        Dim enterName As WizardPage = wizard.Frame.CurrentPage
        Assert.IsType(Of ApplicationEnterName)(enterName)

        ' An empty name fails the page's validation: Next stays on the page.
        Click(wizard, "Next")
        Assert.Same(enterName, wizard.Frame.CurrentPage)

        Find(Of TextBox)(enterName, Function(t) t.Name = "txtName").Text = "Till 1"
        Find(Of TextBox)(enterName, Function(t) t.Name = "txtDescription").Text = "Front counter"
        Click(wizard, "Next")
        Assert.IsType(Of ApplicationSaveExit)(wizard.Frame.CurrentPage)
        Assert.Equal("Till 1", wizard.Frame.GetSession(Of Application)("ApplicationRef").Name)
        Assert.Equal("Setup is complete, save changes to Till 1?", wizard.Frame.CurrentPage.Title)

        ' Back returns to the same page instance, which shows what the session holds.
        Click(wizard, "Back")
        Assert.Same(enterName, wizard.Frame.CurrentPage)
        Assert.True(wizard.Frame.CanGoForward)
        Find(Of TextBox)(enterName, Function(t) t.Name = "txtName").Text = "Till 2"
        Click(wizard, "Next")

        Click(wizard, "Cancel")
        Assert.Equal(DialogResult.Cancel, wizard.DialogResult)
        wizard.Dispose()
        Assert.Equal("Till 2", wizard.Frame.GetSession(Of Application)("ApplicationRef").Name)
        Assert.Equal("Front counter", wizard.Frame.GetSession(Of Application)("ApplicationRef").Description)
    End Sub

End Class
