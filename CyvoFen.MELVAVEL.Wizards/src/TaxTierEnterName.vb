' Lets the user enter a name and description for the tax tier held in the wizard session under
' "TaxTierRef", with the parent concept under "ConceptRef". Entering the page fills the text boxes
' from that tier. Leaving the page writes the text back only if validation passes. Validation
' gathers every failing rule into one error label. The next page is always TaxTierEnterTaxLevel.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class TaxTierEnterName
    Inherits SegoeUIWizardPage

#Region " Session Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            ' Both session properties look the value up again on every access instead of caching
            ' it.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

#End Region

    Private Sub TaxTierEnterName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
        SetNextPage()
    End Sub

    Private Sub TaxTierEnterName_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        lblErrorMessage.Visible = False

        ' The page throws instead of showing empty fields when no tier is in the session.
        If Not TaxTier Is Nothing Then
            SetPropertiesFromResource()

            txtTaxTierName.Text = TaxTier.Name
            txtTaxTierDescription.Text = TaxTier.Description
        Else
            Throw New NullReferenceException("Missing Tax Tier Reference")
        End If

        txtTaxTierName.Focus()
        SetNextPage()
    End Sub

    Private Sub TaxTierEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageLeave
        ' Invalid input leaves the session tier unchanged.
        If ValidateForm() Then
            TaxTier.Name = txtTaxTierName.Text
            TaxTier.Description = txtTaxTierDescription.Text
        End If
    End Sub

    Private Sub SetNextPage()
        NextPage = GetType(TaxTierEnterTaxLevel)
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Name the tax tier"

        ' The "Managing" header appears only in modify mode when the concept already has tiers;
        ' every other case shows "Adding new Tax Tier".
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Concept.TaxTiers.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", TaxTier.Name)
            Else
                HeaderTitle = "Adding new Tax Tier"
            End If
        Else
            HeaderTitle = "Adding new Tax Tier"
        End If
    End Sub

#Region " Validations "

    Public Function TaxTierHasSameName(ByVal thisTaxTier As TaxTier) As Boolean
        ' FindAll uses this as a predicate, calling Compare on each tier in the concept with this
        ' page's tier ID and the typed name.
        Return (thisTaxTier.Compare(TaxTier.ID, txtTaxTierName.Text))
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim IsValid As Boolean = True
        Dim errMsg As New System.Text.StringBuilder

        lblErrorMessage.Text = String.Empty

        If Concept.TaxTiers.FindAll(AddressOf TaxTierHasSameName).Count > 0 OrElse WizardUtilities.OwnerWizardHasDupes(CType(ParentForm, AeroWizard), "TaxTierRef", TaxTier, txtTaxTierName.Text) Then
            errMsg.AppendLine("* A Tax tier with that name already exists, please specify a unique name.")
            ' Each failing check moves focus, so the last failing one wins: a blank description
            ' takes focus from the name.
            txtTaxTierName.Focus()
            IsValid = False
        End If

        If txtTaxTierName.Text.Trim.Length = 0 Then
            errMsg.AppendLine("* Tax tier name is required.")
            txtTaxTierName.Focus()
            IsValid = False
        End If

        If txtTaxTierDescription.Text.Trim().Length = 0 Then
            errMsg.AppendLine("* Tax tier description is required.")
            txtTaxTierDescription.Focus()
            IsValid = False
        End If

        ' Because checks do not stop early, a blank name and a blank description both appear as
        ' separate lines.
        lblErrorMessage.Text = errMsg.ToString
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return IsValid
    End Function

#End Region

End Class
