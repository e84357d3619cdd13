' Lets the user pick which project a coupon belongs to, as one page of a wizard whose shared
' session supplies the coupon, its concept and the add-or-modify mode. On entry the page reloads
' the concept's projects and preselects the coupon's current project. On leave it writes the
' chosen project back to the coupon, but only if validation passes. The page that follows is
' chosen at load time: prep-category selection when the concept has prep categories and the coupon
' is not a product upgrade, otherwise save-and-exit.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports System.Text
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponSelectProject

    Private ReadOnly Property Coupon As Coupon
        Get
            Return Me.Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property Concept As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub CouponSelectProject_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' When this branch is taken, the coupon's button and its properties are put into the
        ' session under the keys the next page reads.
        If Me.Concept.PrepCategories.Count > 0 And Me.Coupon.CouponType <> Coupon.CouponTypes.ProductUpgrade Then
            Me.Frame.WizardSession("ButtonRef") = Me.Coupon.Button
            Me.Frame.WizardSession("ButtonPropertiesRef") = Me.Coupon.Button.Properties
            Me.NextPage = GetType(ButtonSelectPrepCategory)
        Else
            Me.NextPage = GetType(CouponSaveExit)
        End If

        Me.MustValidateForm = True
    End Sub

    Private Sub CouponSelectProject_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()

        lblErrorMessage.Visible = False

        With Me.Concept
            .LoadProjects(False)
            ' An empty project list gets a default project created and saved, so the combo has an
            ' entry for index 0 below.
            If .Projects.Count = 0 Then
                .Projects.Add(.CreateProject("Default Project")).Save(True)
            End If
        End With

        Me.cmbProjects.Items.Clear()
        Me.cmbProjects.Items.AddRange(Me.Concept.Projects.ToArray)

        If Me.Coupon.Project IsNot Nothing Then
            ' The loop does not stop at a match. If the coupon's project ID is not in the list,
            ' the selection stays at -1 after the earlier Clear, and validation then rejects the
            ' page.
            For Each p As Project In Me.cmbProjects.Items()
                If p.ID = Me.Coupon.Project.ID Then
                    Me.cmbProjects.SelectedIndex = Me.cmbProjects.Items.IndexOf(p)
                End If
            Next
        Else
            Me.cmbProjects.SelectedIndex = 0
        End If
    End Sub

    Private Sub CouponSelectProject_WizardPageLeave(sender As Object, e As PageEventArgs) Handles Me.WizardPageLeave
        ' The coupon's project is changed only when a project is actually selected.
        If ValidateForm() Then
            Me.Coupon.Project = CType(Me.cmbProjects.SelectedItem, Project)
        End If
    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged
        ' An index of -1 means nothing is selected, and casting SelectedItem would fail, so the
        ' description is blanked instead.
        If Me.cmbProjects.SelectedIndex >= 0 Then
            Me.lblProjectDescription.Text = CType(Me.cmbProjects.SelectedItem, Project).Description
        Else
            Me.lblProjectDescription.Text = String.Empty
        End If

    End Sub

    Private Sub cmdProject_Click(sender As Object, e As System.EventArgs) Handles cmdProject.Click
        ' The project wizard runs modally on the same concept, so any projects it adds show up
        ' when the list is reloaded afterwards.
        Using wizard As New AeroWizard
            With wizard
                .Title = "Project"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.product_in_proccess_48
                .Frame.SetSession("ConceptRef", Me.Concept)
                .Frame.Go(GetType(ProjectSelectAction))
                .ShowDialog(Me.ParentForm)
            End With
        End Using

        'We want to refresh the project list with the current concept
        With Me.Concept
            .LoadProjects(False)
            Me.cmbProjects.Items.Clear()
            Me.cmbProjects.Items.AddRange(Me.Concept.Projects.ToArray)
            ' The reload discards the previous choice and selects the first project.
            Me.cmbProjects.SelectedIndex = 0
        End With


    End Sub

#Region "Utility Methods"

    Private Sub SetPropertiesFromResource()
        Me.Title = "Join a project"
        ' The header wording depends on whether the session mode is modify; any other mode is
        ' treated as adding.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Coupon.Name)
        Else 'if adding
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Coupon.Name)
        End If


        Me.cmdProject.Image = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.product_in_proccess_48
    End Sub

#End Region

    Public Overrides Function ValidateForm() As Boolean
        Dim bValid As Boolean = True
        Dim message As New StringBuilder

        ' A project is required, so an index of -1 adds a message and moves focus back to the
        ' combo.
        If Me.cmbProjects.SelectedIndex = -1 Then
            message.AppendLine("* You must select a project.")
            bValid = False
            Me.cmbProjects.Focus()
        End If

        'Set the error message to invalid text
        Me.lblErrorMessage.Text = message.ToString()

        'Ensure the error text is visible
        Me.lblErrorMessage.Visible = Me.lblErrorMessage.Text.Length > 0

        Return bValid
    End Function

End Class
