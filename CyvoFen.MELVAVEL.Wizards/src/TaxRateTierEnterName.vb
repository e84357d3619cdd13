' Wizard page where the user enters the name and description of a tax rate tier that other pages
' share through the frame session. Entering the page fills the text boxes from the session tier
' and throws if no tier is present. Leaving the page runs ValidateForm and copies the text back
' into the tier only if every check passes. The next page is always the tax rate entry page.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports System.Text
Public Class TaxRateTierEnterName

    ''' <summary>
    ''' Reads the concept from the frame session on every access, so it reflects whatever the
    ''' session holds at that moment.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property TaxRateTier() As Cyvofen.MELVAVEL.DataObjects.TaxRateTier
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.TaxRateTier)("TaxRateTierRef")
        End Get
    End Property

    Private Sub TaxRateTierEnterName_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True

        SetNextPage()
    End Sub

    Private Sub TaxRateTierEnterName_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        lblErrorMessage.Visible = False

        ' Entering without a tier in the session throws instead of showing an empty form.
        If TaxRateTier IsNot Nothing Then
            SetPropertiesFromResource()
            txtTaxRateTierName.Text = TaxRateTier.Name
            txtTaxRateTierDescription.Text = TaxRateTier.Description
        Else
            Throw New NullReferenceException("Missing Tax Rate Tier Reference")
        End If

        txtTaxRateTierName.Focus()

        SetNextPage()
    End Sub

    Private Sub TaxRateTierEnterName_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' A rejected name or description never reaches the shared tier object.
        If ValidateForm() Then
            TaxRateTier.Name = txtTaxRateTierName.Text
            TaxRateTier.Description = txtTaxRateTierDescription.Text
        End If
    End Sub

    Private Sub SetNextPage()
        NextPage = GetType(TaxRateTierEnterTaxRate)
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Name the tax rate tier"
        ' Only modify mode with at least one entry in Concept.TaxTiers shows the managed tier's
        ' name; every other case gets the adding header.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Concept.TaxTiers.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", TaxRateTier.Name)
            Else
                HeaderTitle = "Adding new Tax Rate Tier"
            End If
        Else
            HeaderTitle = "Adding new Tax Rate Tier"
        End If
    End Sub

    Function TaxRateTierHasSameName(ByVal thisTaxRateTier As Cyvofen.MELVAVEL.DataObjects.TaxRateTier) As Boolean
        ' Passes the edited tier's ID and the typed name to Compare; a True result counts as a
        ' name clash in ValidateForm.
        Return thisTaxRateTier.Compare(TaxRateTier.ID, txtTaxRateTierName.Text)
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim allValid As Boolean = True
        Dim TaxRateTierError As New StringBuilder

        lblErrorMessage.Text = String.Empty
        ' Duplicates are looked for both in the concept's tiers and in other owner wizards holding
        ' a tier under the same session key.
        If Concept.TaxRateTiers.FindAll(AddressOf TaxRateTierHasSameName).Count > 0 OrElse _
           WizardUtilities.OwnerWizardHasDupes(Me.ParentForm, "TaxRateTierRef", TaxRateTier, txtTaxRateTierName.Text) Then
            TaxRateTierError.AppendLine("* A Tax rate tier with that name already exists, please specify a unique name.")
            txtTaxRateTierName.Focus()
            allValid = False
        End If

        ' Each failing check moves focus, so the last failure wins: with both fields blank, both
        ' messages appear and focus ends on the description box.
        If txtTaxRateTierName.Text.Trim.Length = 0 Then
            TaxRateTierError.AppendLine("* Tax rate tier name is required.")
            txtTaxRateTierName.Focus()
            allValid = False
        End If

        If txtTaxRateTierDescription.Text.Trim.Length = 0 Then
            TaxRateTierError.AppendLine("* Tax rate tier description is required.")
            txtTaxRateTierDescription.Focus()
            allValid = False
        End If

        lblErrorMessage.Text = TaxRateTierError.ToString
        ' The label shows only when at least one message was added.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return (allValid)
    End Function
End Class
