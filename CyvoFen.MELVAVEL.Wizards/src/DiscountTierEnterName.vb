Option Strict On
Option Explicit On

Imports TorreTo.Shell.Wizard
Imports System.Text

''' <summary>
''' First wizard page. It reads and writes the tier through the wizard session key
''' "DiscountTierRef", the same key the save page reads.
''' </summary>
Public Class DiscountTierEnterName
    Inherits SegoeUIWizardPage

#Region " Protected Properties "

    ''' <summary>
    ''' Comes from the session key "ConceptRef". It drives the header choice and the duplicate check
    ''' against the concept's existing tiers.
    ''' </summary>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the discount tier object to work with
    ''' </summary>
    ''' <value>Instance of a discount tier to work with</value>
    Public Property DiscountTier() As Cyvofen.MELVAVEL.DataObjects.DiscountTier
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.DiscountTier)("DiscountTierRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.DiscountTier)
            Frame.WizardSession("DiscountTierRef") = value
        End Set
    End Property

#End Region

#Region " Event Methods "

    Private Sub DiscountTierEnterName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        NextPage = GetType(DiscountTierEnterDiscountLevels)
        'Previous page for this has not been set, there can be different ones depending upon which path has been taken

        'A validation of a form will be required when clicking next
        MustValidateForm = True
    End Sub

    Private Sub DiscountTierEnterName_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        'Title must be set within the page enter event, otherwise it will be overwritten when the form is loaded.
        Title = "Name and describe the discount tier"

        'Message area
        'Hide our error message area
        lblErrorMessage.Visible = False

        'Only show the management header if we are modifying the concept and it has discount tiers, otherwise show the adding header
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            ' In modify mode with no tiers on the concept yet, the adding header is shown instead.
            If Concept.DiscountTiers.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", DiscountTier.Name)
            Else
                HeaderTitle = "Adding a new Discount Tier"
            End If
        Else
            HeaderTitle = "Adding a new Discount Tier"
        End If

        ' The page cannot show or collect anything without a tier in the session, so it fails
        ' outright rather than leaving the fields blank.
        If Not DiscountTier Is Nothing Then
            txtDiscountTierName.Text = DiscountTier.Name
            txtDiscountTierDescription.Text = DiscountTier.Description
        Else
            Throw New NullReferenceException("Missing Discount Tier Reference")
        End If

        'Set the initial focus
        txtDiscountTierName.Focus()
    End Sub

    'When leaving the page, transfer the data from the screen to the data object
    Private Sub DiscountTierEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Text is copied exactly as typed, so surrounding spaces reach the data object even though
        ' validation trims them.
        DiscountTier.Name = txtDiscountTierName.Text
        DiscountTier.Description = txtDiscountTierDescription.Text
    End Sub

    'Do not check for duplicates on the same object.
    Public Function DiscountTierHasSameName(ByVal thisDiscountTier As Cyvofen.MELVAVEL.DataObjects.DiscountTier) As Boolean
        ' Used as the FindAll predicate. It compares against the current tier's ID so the tier
        ' being edited is not reported as its own duplicate.
        Return thisDiscountTier.Compare(DiscountTier.ID, txtDiscountTierName.Text)
    End Function

    ''' <summary>
    ''' Every check runs and the messages accumulate, so the user sees all problems at once. For
    ''' example, a blank name and a blank description give two lines.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim IsValid As Boolean = True

        Dim ErrorMessage As New StringBuilder

        'Clear our error
        lblErrorMessage.Text = String.Empty


        'Do the validation based on the page, can be Overridden
        'See if we have a discount tier with the same name
        If (Concept.DiscountTiers.FindAll(AddressOf DiscountTierHasSameName).Count > 0) OrElse _
           WizardUtilities.OwnerWizardHasDupes(CType(ParentForm, AeroWizard), "DiscountTierRef", DiscountTier, txtDiscountTierName.Text) Then
            ErrorMessage.AppendLine("* A discount tier with that name already exists, please specify a unique name.")
            txtDiscountTierName.Focus()
            IsValid = False
        End If

        If txtDiscountTierName.Text.Trim.Length = 0 Then
            'Display the error
            ErrorMessage.AppendLine("* Discount tier name is required.")
            'Set focus so the user starts where the error is
            txtDiscountTierName.Focus()
            IsValid = False
        End If

        If txtDiscountTierDescription.Text.Trim.Length = 0 Then
            'Display the error
            ErrorMessage.AppendLine("* Discount tier description is required.")
            ' Checks run in order, so focus ends on the last failing field. The description wins
            ' over the name.
            txtDiscountTierDescription.Focus()
            IsValid = False
        End If

        'Report our error
        lblErrorMessage.Text = ErrorMessage.ToString
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return IsValid
    End Function

#End Region

End Class
