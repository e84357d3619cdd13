' Provides the wizard page where the user names and describes a shift tier. The tier and its
' parent concept are read from the wizard session under "ShiftTierRef" and "ConceptRef". On entry
' the tier's current name and description fill the text boxes. On leaving, ValidateForm runs, and
' only valid text is written back to the session tier. The page always routes on to
' ShiftTierEnterShiftLevels.
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.Shell.Wizard

Public Class ShiftTierEnterName

#Region " Constructors "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.  
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub
#End Region

#Region " Declarations "
#Region " Properties "
    Private ReadOnly Property Concept() As DataObjects.Concept
        Get
            ' Read from the session on every access and used only for the duplicate-name check.
            Return Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property ShiftTier() As DataObjects.ShiftTier
        Get
            Return Frame.GetSession(Of DataObjects.ShiftTier)("ShiftTierRef")
        End Get
    End Property
#End Region
#End Region

#Region " Event Handlers "
#Region " Wizard "
    Private Sub ShiftTierEnterName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        MustValidateForm = True

        ' Called here and again on every page entry, so the next page is ShiftTierEnterShiftLevels
        ' either way.
        SetNextPage()
    End Sub

    Private Sub ShiftTierName_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' set the page attributes
        SetPropertiesFromResources()

        lblErrorMessage.Visible = False

        ' Update the display with data in the Session
        If ShiftTier IsNot Nothing Then
            txtShiftTierName.Text = ShiftTier.Name
            txtShiftTierDescription.Text = ShiftTier.Description
        Else
            ' Without a session tier the page has nothing to show or save, so entry fails
            ' immediately.
            Throw New NullReferenceException("Missing Shift Tier Reference")
        End If

        SetNextPage()

        ' Set the focus to the control that the user should address first
        txtShiftTierName.Focus()
    End Sub

    Private Sub ShiftTierName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' If validation fails, the session tier keeps its previous name and description.
        If ValidateForm() Then
            ' save the page data to the Session
            ShiftTier.Name = txtShiftTierName.Text
            ShiftTier.Description = txtShiftTierDescription.Text
        End If

    End Sub
#End Region
#End Region

#Region " Methods "
#Region " Wizard "
    Private Sub SetNextPage()
        Me.NextPage = GetType(ShiftTierEnterShiftLevels)
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Name and describe the shift tier"

        ' In modify mode the header uses the tier's current session name; any other mode shows the
        ' add text.
        If Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ShiftTier.Name)
        Else
            HeaderTitle = "Adding a new Shift Tier"
        End If
    End Sub

    Private Function ShiftTierHasSameName(ByVal thisShiftTier As DataObjects.ShiftTier) As Boolean
        ' Predicate for FindAll. For each tier in the concept it passes the edited tier's ID and
        ' the typed name to Compare.
        Return thisShiftTier.Compare(ShiftTier.ID, txtShiftTierName.Text)
    End Function
#End Region

#Region " Page "
    Public Overrides Function ValidateForm() As Boolean
        ' Every check runs even after an earlier one fails, so all messages are shown together.
        ' Focus ends on the last failing field: for an empty name and description, focus goes to
        ' the description box.
        Dim ifValid As Boolean = True

        ' clear out the errors
        Dim sbErrorMessage As New Text.StringBuilder

        ' verify there are no duplicates in ShiftTier
        If Concept.ShiftTiers.FindAll(AddressOf ShiftTierHasSameName).Count > 0 OrElse _
            OwnerWizardHasDupes(ParentForm, "ShiftTierRef", ShiftTier, txtShiftTierName.Text) Then
            ' Duplicates are checked both in the concept's tier list and in the owner wizard
            ' through OwnerWizardHasDupes.
            sbErrorMessage.AppendLine("* A shift tier with that name already exists, please specify a unique name.")
            Me.txtShiftTierName.Focus()
            ifValid = False
        End If

        ' verify the name was specified
        If txtShiftTierName.Text.Trim.Length = 0 Then
            ' The text is trimmed first, so a name of only spaces counts as missing.
            sbErrorMessage.AppendLine("* Shift tier name is required.")
            Me.txtShiftTierName.Focus()
            ifValid = False
        End If

        ' Verify that the description was specified
        If txtShiftTierDescription.Text.Trim.Length = 0 Then
            sbErrorMessage.AppendLine("* Shift tier description is required.")
            Me.txtShiftTierDescription.Focus()
            ifValid = False
        End If


        lblErrorMessage.Text = sbErrorMessage.ToString
        ' Hides the label when no message was added.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return ifValid
    End Function
#End Region
#End Region

End Class
