' Collects a restaurant concept's name, description and interface id, keeping them on a Concept
' object stored in the wizard session under "ConceptRef". On entering the page, the object is
' created if absent, the text boxes are filled from it and the header is chosen by wizard mode. On
' leaving, the text box values are copied back onto the object. ValidateForm checks the entries
' against the shared concept list and the field rules, and the next page is always the inventory
' breakpoint page.
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports System.Text.RegularExpressions

<ToolboxItem(False)> _
Partial Public Class ConceptEnterName
    Inherits SegoeUIWizardPage


    ''' <summary>
    ''' Concept
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            ' Returns Nothing until the enter handler has stored a new Concept in the session.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub ConceptEnterName_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True

        SetNextPage()
        lblErrorMessage.Visible = False
    End Sub

    ''' <summary>
    ''' Handles the WizardPageEnter event of the ConceptEnterName control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="PageEventArgs" /> instance containing the event data.</param>
    Private Sub ConceptEnterName_WizardPageEnter(ByVal sender As Object, _
      ByVal e As PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResource()

        ' Must run before the text boxes are filled below, since those lines read Concept's
        ' members.
        If Concept Is Nothing Then
            Frame.WizardSession("ConceptRef") = New Concept
        End If

        txtConceptName.Text = Concept.Name
        txtConceptDescription.Text = Concept.Description
        txtInterfaceId.Text = Concept.InterfaceId

        txtConceptName.Focus()

        SetNextPage()
        lblErrorMessage.Visible = False
    End Sub

    ''' <summary>
    ''' Handles the WizardPageLeave event of the ConceptEnterName control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="PageEventArgs"/> instance containing the event data.</param>
    Private Sub ConceptEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Stores the raw text, while ValidateForm compares trimmed names.
        With Concept
            .Name = txtConceptName.Text
            .Description = txtConceptDescription.Text
            .InterfaceId = txtInterfaceId.Text
        End With

    End Sub

    ''' <summary>
    ''' Sets the next page.
    ''' </summary>
    Private Sub SetNextPage()
        NextPage = GetType(ConceptEnterInventoryBreakpoint)
    End Sub

    ''' <summary>
    ''' Sets the properties from resource.
    ''' </summary>
    Private Sub SetPropertiesFromResource()

        Title = "Name and describe the restaurant concept"
        lblErrorMessage.Visible = False

        ' In modify mode, the header shows the existing concept's name; otherwise it shows a
        ' generic adding title.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Concept.Name)
        Else
            HeaderTitle = "Adding a new Concept"
        End If

    End Sub

    ''' <summary>
    ''' Validates the form.
    ''' </summary>
    ''' <returns>
    ''' True if valid, False if not.
    ''' </returns>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        Dim errorMessage As New StringBuilder()
        Dim concepts As NamedObjectList(Of Concept)
        concepts = Cyvofen.MELVAVEL.DataObjects.Concept.Concepts


        lblErrorMessage.Text = String.Empty

        ' A matching name is a conflict only if it belongs to another concept. For example,
        ' editing concept ID 5 named "Grill" finds "Grill" with ID 5 and passes, while a different
        ' concept entering "Grill" fails.
        If concepts.Contains(txtConceptName.Text.Trim()) _
        AndAlso Me.Concept.ID <> concepts.Item(txtConceptName.Text.Trim()).ID Then
            errorMessage.AppendLine("* The concept name you have entered already exists.")
            txtConceptName.Focus()
            valid = False
        End If

        ' The checks do not stop at the first failure, so every message is collected. Because each
        ' failing check calls Focus in turn, focus ends on the last failing field.
        If txtConceptName.Text.Trim().Length = 0 Then
            errorMessage.AppendLine("* Concept name is required.")
            txtConceptName.Focus()
            valid = False
        End If

        If txtConceptDescription.Text.Trim().Length = 0 Then
            errorMessage.AppendLine("* Description is required.")
            txtConceptDescription.Focus()
            valid = False
        End If

        ' An empty or whitespace-only interface id skips the pattern check.
        If txtInterfaceId.Text.Trim().Length > 0 Then
            ' Allows only letters, digits, spaces and hyphens: "AB-12 X" passes, while "AB_12"
            ' fails.
            If Not Regex.IsMatch(txtInterfaceId.Text, "^[a-zA-Z0-9 -]*$") Then
                errorMessage.AppendLine("* InterfaceId has to be alphanumeric value")
                txtInterfaceId.Focus()
                valid = False
            End If
        End If

        lblErrorMessage.Text = errorMessage.ToString()
        ' The label is shown only when at least one message was appended.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return valid
    End Function

End Class
