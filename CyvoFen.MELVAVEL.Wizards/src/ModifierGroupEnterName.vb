' A wizard page where the user names and describes the modifier group that the wizard keeps in its
' session. On entry it fills the text boxes from that group and sets the heading from the wizard
' mode. It throws if no group has been set. On leaving, it copies the text back only when
' validation passes. Validation rejects a name that clashes within the concept or across the
' owning wizard, and a blank name or description, listing every failure in the error label.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports System.Text

Public Class ModifierGroupEnterName

#Region "Properties"

    Private ReadOnly Property Concept() As Concept
        Get
            ' Each access reads the wizard frame's session, so these values reflect whatever
            ' earlier steps stored under these keys.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return (Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode"))
        End Get
    End Property

    Private Property ModifierGroup() As ModifierGroup
        Get
            Return Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
        Set(ByVal value As ModifierGroup)
            Frame.SetSession(Of ModifierGroup)("ModifierGroupRef", value)
        End Set
    End Property

#End Region

#Region "Event Handlers"

    Private Sub ModifierGroupEnterName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
        SetNextPage()
    End Sub

    Private Sub ModifierGroupEnterName_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetControlText()

        If ModifierGroup IsNot Nothing Then
            txtName.Text = ModifierGroup.Name
            txtDescription.Text = ModifierGroup.Description
            txtName.Focus()
            SetNextPage()
        Else
            ' A missing group is treated as a setup error instead of starting a new one.
            Throw New NullReferenceException("Modifier Group reference is not set.")
        End If
    End Sub

    Private Sub ModifierGroupEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            ' If validation fails, the group keeps its earlier name and description.
            ModifierGroup.Name = txtName.Text
            ModifierGroup.Description = txtDescription.Text
        End If
    End Sub

#End Region

#Region "Command Handlers"

    Private Sub SetNextPage()
        Me.NextPage = GetType(ModifierGroupSelectAvailablePOSitouchScreen)
    End Sub

    Private Sub SetControlText()
        Title = "Name and describe the modifier group"

        lblErrorMessage.Visible = False

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            ' This uses the group's stored name, which is read before any edits made on this page.
            HeaderTitle = String.Format("Managing '{0}'", ModifierGroup.Name)
        Else
            HeaderTitle = "Adding a new Modifier Group"
        End If
    End Sub

    ''' <summary>
    ''' Compare the modifier group as found in the concept to the string in the form textbox
    ''' </summary>
    Private Function ModifierGroupHasSameName(ByVal thisModifierGroup As ModifierGroup) As Boolean
        ' Serves as the FindAll predicate, so each group in the concept is checked against the
        ' edited group's ID and the typed name.
        Return thisModifierGroup.Compare(ModifierGroup.ID, txtName.Text)
    End Function

    Public Overrides Function ValidateForm() As Boolean
        ValidateForm = True

        Dim strBuilder As New StringBuilder

        lblErrorMessage.Text = String.Empty

        ' One match is enough to fail. The cast assumes the page is hosted in an AeroWizard.
        If Concept.ModifierGroups.FindAll(AddressOf ModifierGroupHasSameName).Count > 0 OrElse WizardUtilities.OwnerWizardHasDupes(CType(Me.ParentForm, AeroWizard), "ModifierGroupRef", ModifierGroup, txtName.Text) Then
            strBuilder.AppendLine("* A modifier group with that name already exists, please specify a unique name.")
            txtName.Focus()
            ValidateForm = False
        End If

        ' The checks run independently, so messages add up and focus ends on the last failing
        ' field; a blank name and blank description leave focus on the description.
        If txtName.Text.Trim().Length = 0 Then
            strBuilder.AppendLine("* Modifier group name is required.")
            ValidateForm = False
            txtName.Focus()
        End If

        If txtDescription.Text.Trim().Length = 0 Then
            strBuilder.AppendLine("* Modifier group description is required.")
            txtDescription.Focus()
            ValidateForm = False
        End If

        lblErrorMessage.Text = strBuilder.ToString()
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
    End Function

#End Region

End Class
