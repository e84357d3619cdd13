Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

<System.ComponentModel.ToolboxItem(False)> _
Public Class WorkstationSaveExit
    Inherits SegoeUIWizardPage

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private ReadOnly Property SiteRef() As Cyvofen.MELVAVEL.DataObjects.Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property
    Private ReadOnly Property WorkstationRef() As Cyvofen.MELVAVEL.DataObjects.Workstation
        Get
            ' Read from the frame session on each access rather than cached.
            Return Frame.GetSession(Of Workstation)("WorkstationRef")
        End Get
    End Property

    ''' <summary>
    ''' Fill the parent.
    ''' </summary>
    Private Sub SaveExit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Setup the titles
    ''' </summary>
    Private Sub SaveExit_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Titles are rebuilt on every page entry, so a name changed on an earlier page shows up
        ' here.
        HeaderTitle = String.Format("Saving '{0}'", WorkstationRef.Name)
        Title = "Setup is complete, save changes to " & WorkstationRef.Name & "?"
        Me.cmdSave.Image = Resources.PNG_eVista_48x48.computer_on_48x48
        Me.cmdCancel.Image = Resources.PNG_eVista_48x48.computer_off_48x48
    End Sub

    ''' <summary>
    ''' Save runs before Finish, so if Save throws, Finish is never reached and the wizard stays
    ''' open on this page.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As System.EventArgs) Handles cmdSave.Click
        ' Save the Workstation
        WorkstationRef.Save(True)

        ' Exit with complete 
        Frame.Finish()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        ' Quit, but not discard just in case they return
        Frame.Cancel()
    End Sub
End Class
