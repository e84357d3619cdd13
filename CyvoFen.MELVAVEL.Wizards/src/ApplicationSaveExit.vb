' Final wizard page that names the application held in the session under "ApplicationRef" and lets
' the user save it and finish, or cancel. It reads the application's name on entry, so the earlier
' page must already have put the application in the session.
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class ApplicationSaveExit

#Region "Properties"

    Private ReadOnly Property SiteRef() As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property

    Private ReadOnly Property WorkstationRef() As Workstation
        Get
            Return Frame.GetSession(Of Workstation)("WorkstationRef")
        End Get
    End Property

    Private ReadOnly Property ApplicationRef() As Application
        Get
            Return Frame.GetSession(Of Application)("ApplicationRef")
        End Get
    End Property

#End Region

#Region "Page Event Handlers"

    Private Sub SaveExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub SaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        HeaderTitle = String.Format("Saving '{0}'", ApplicationRef.Name)
        Title = "Setup is complete, save changes to " + ApplicationRef.Name + "?"

        ' The button images are set on every entry, not only once at load.
        cmdSave.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.web_on_48x48
        cmdCancel.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.web_of_48x48

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Save runs before Finish, so if Save throws, the wizard stays open.
        ApplicationRef.Save(True)
        Me.Frame.Finish()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' No save is made on this path; edits to the session's application are not stored.
        Me.Frame.Cancel()
    End Sub


#End Region

End Class
