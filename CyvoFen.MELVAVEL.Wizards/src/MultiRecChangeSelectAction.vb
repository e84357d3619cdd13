' A wizard page that lets the user choose which kind of record to change in bulk. On load it reads
' the Concept stored in the frame session under "ConceptRef" and enables the items and buttons
' commands only when the concept has entries of that kind. It also adds one
' MultiRecChangeWizardController to the wizard session. Each time the page is entered, it
' reapplies the title, command images and help text. The items and buttons commands move the frame
' to their own pages.
Imports TorreTo.Shell
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard


Public Class MultiRecChangeSelectAction
#Region "Properties"
    ''' <summary>
    ''' This reads the frame session on every access, so it always reflects whatever is currently
    ''' stored under "ConceptRef".
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
#End Region
#Region "Events"
    Private Sub MultiRecChangeSelectAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        If Concept IsNot Nothing Then
            With Concept
                ' This code only ever enables the commands. When a collection is empty, the
                ' command keeps whatever state the designer gave it.
                If .Items.Count > 0 Then cmdItems.Enabled = True
                If .Buttons.Count > 0 Then cmdButtons.Enabled = True

            End With

            ' The controller is added only when the key is absent, so loading again keeps the
            ' first instance instead of replacing it.
            If Not Frame.WizardSession.Contains("WizardController") Then
                Frame.WizardSession.Add("WizardController", New MultiRecChangeWizardController(Frame))
            End If
        Else
            ' Loading fails unless a concept was put in the session beforehand.
            Throw New System.NullReferenceException("You must set the concept reference before loading this wizard")
        End If

    End Sub
    Private Sub MultiRecChangeSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' This runs on every page enter rather than once on load, so the title and help dialog
        ' text are set again each time the page is shown.
        SetPropertiesFromResources()
    End Sub
    Private Sub cmdButtons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdButtons.Click
        Frame.Go(GetType(MultRecChangeButtonSelectType))
    End Sub
    Private Sub cmdItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdItems.Click
        Frame.Go(GetType(MultiRecChangeSelectItems))
    End Sub
    Private Sub cmdMenus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMenus.Click
    End Sub
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub
#End Region
#Region "Methods"
    Private Sub SetPropertiesFromResources()
        Title = "What do you want to do?"
        cmdItems.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_filter_48x48
        cmdButtons.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Filter_48x48
        cmdCoupons.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Filter_48x48
        cmdScreens.Image = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Filter
        cmdMenus.Image = CyvoFen.MELVAVEL.Wizards.Resources.Menu.Images.Menu_Filter_48x48
        ' The help dialog takes its title from the link's caption, so the two always match.
        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = "Select the type of object you want to make changes to. Use this form to change multiple records for any object type."

    End Sub
#End Region
 
End Class
