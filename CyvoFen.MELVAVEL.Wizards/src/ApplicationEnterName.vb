' Collects a name and description for the application object that the wizard keeps in its shared
' session under "ApplicationRef". On entry it fills the text boxes from an existing application,
' or else creates a new one from the session's concept and links it to the session's workstation
' when there is one. On leaving it copies the text back only when validation passes. The next page
' is always set to the save page, which reads the same session entry.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard

<ToolboxItem(False)> _
Public Class ApplicationEnterName

#Region "Properties"

    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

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

    Private Sub EnterName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
        NextPage = GetType(ApplicationSaveExit)
    End Sub

    ''' <summary>
    ''' Runs on every entry to the page, so the error label and text boxes are reset each time.
    ''' </summary>
    Private Sub EnterName_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        lblErrorMessage.Visible = False
        If ApplicationRef IsNot Nothing Then
            txtName.Text = ApplicationRef.Name
            txtDescription.Text = ApplicationRef.Description
        Else
            txtName.Text = String.Empty
            txtDescription.Text = String.Empty
            ' The new application must be stored in the session before the next lines, because
            ' ApplicationRef reads it back from there; the concept must already be in the session,
            ' or this call fails.
            Frame.WizardSession("ApplicationRef") = Concept.CreateApplication()
            If WorkstationRef IsNot Nothing Then
                ApplicationRef.WorkstationID = WorkstationRef.ID
            End If
        End If
        ' Set again on each entry, not only in Load, so the path to the save page holds even if
        ' NextPage was changed meanwhile.
        NextPage = GetType(ApplicationSaveExit)
    End Sub

    Private Sub EnterName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' When validation fails the typed text is not written back, and the errors stay shown in
        ' the label.
        If ValidateForm() Then
            ApplicationRef.Name = txtName.Text
            ApplicationRef.Description = txtDescription.Text
        End If
    End Sub

#End Region

#Region "Methods"

    Private Sub SetPropertiesFromResource()
        Title = "Name and describe the application"
        Dim thisMode As WizardUtilities.WizardMode = Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        If thisMode = WizardUtilities.WizardMode.WizardModify Then
            ' In modify mode the header shows the name loaded from the session, before any edit on
            ' this page.
            HeaderTitle = String.Format("Managing '{0}'", ApplicationRef.Name)
        Else
            HeaderTitle = "Adding a new application"
        End If
    End Sub

    ''' <summary>
    ''' Both checks always run, so all messages are shown together. For example, a blank name and
    ''' blank description give two lines and False, and focus ends on the description box because it
    ''' is set last.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim sb As New System.Text.StringBuilder

        lblErrorMessage.Text = String.Empty
        If txtName.Text.Trim.Length = 0 Then
            sb.AppendLine("* You must specify a name.")
            txtName.Focus()
            isValid = False
        End If
        If txtDescription.Text.Trim.Length = 0 Then
            sb.AppendLine("* You must specify a description.")
            txtDescription.Focus()
            isValid = False
        End If

        lblErrorMessage.Text = sb.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return isValid
    End Function
    
#End Region

End Class
