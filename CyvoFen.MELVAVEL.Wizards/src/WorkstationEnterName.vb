' Implements a wizard page that captures a workstation's name, description, first network card MAC
' address and remote menu-deployment settings. On entry it reads the workstation held in the
' wizard session under "WorkstationRef", creating one first if none exists, and fills the controls
' from it. On leave it runs ValidateForm and writes the control values back to that same session
' object only when validation passes. The MAC box's type-validation handler sets a flag that
' ValidateForm checks before anything else. The site, concept and wizard mode also come from
' session keys, so the frame must have filled them before this page is entered.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Keeps this page out of the designer toolbox.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class WorkstationEnterName

#Region "Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Handles after the form is loaded
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EnterName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the page to fill the container
        Dock = DockStyle.Fill

        ' Validate the form on entry
        MustValidateForm = True

        ' Set the next page
        NextPage = GetType(WorkstationSelectApplication)

        ' The masked box parses its text as a PhysicalAddress when it validates, and the result
        ' arrives in txtMacAddress_TypeValidationCompleted.
        txtMacAddress.ValidatingType = GetType(System.Net.NetworkInformation.PhysicalAddress)

    End Sub

    ''' <summary>
    ''' Handles entering the page
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EnterName_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Only the first NIC in the workstation's collection is shown or edited on this page.
        Dim Nic As Nic

        ' Set the title properties
        Call SetPropertiesFromResource()

        ' Hide the error message
        lblErrorMessage.Visible = False

        ' WorkstationRef is read from the session on every access, so the object stored at the
        ' Else branch is the one used by every later line.
        If (Not WorkstationRef Is Nothing) Then
            txtName.Text = WorkstationRef.Name
            txtDescription.Text = WorkstationRef.Description
        Else
            ' Clear out text
            txtName.Text = String.Empty
            txtDescription.Text = String.Empty

            ' A new page run starts a fresh workstation; later pages and the leave handler see it
            ' through the same session key.
            Frame.WizardSession.Item("WorkstationRef") = Concept.CreateWorkstation()
            ' A site in the session means the page was opened under a site, so the new workstation
            ' is tied to that site's ID.
            If (Not SiteRef Is Nothing) Then  'indicatess it is not the site root. this is the workstation add button. default in site id so we can create a new monitor
                WorkstationRef.SiteID = SiteRef.ID
            End If
        End If


        ' With no NICs the MAC box and assigned check box keep their current state.
        If WorkstationRef.Nics.Count > 0 Then
            Nic = WorkstationRef.Nics(0)
            chkAssigned.Checked = Nic.Assigned
            ' An empty stored address leaves the mask untouched, and the box stays editable even
            ' when the NIC is flagged as assigned.
            If Nic.MacAddress <> "" Then
                txtMacAddress.Text = Nic.MacAddress
                ' An assigned NIC's address is locked, and the leave handler and ValidateForm skip
                ' MAC handling while the assigned box is checked.
                txtMacAddress.Enabled = Not Nic.Assigned
            End If
            Nic = Nothing
        End If
        chkDeployPOSiMenuChangesToRemoteUNCPath.Checked = WorkstationRef.DeployPOSiMenuChangesToRemoteUNCPath
        txtDeployUncPath.Text = WorkstationRef.DeployPOSiMenuChangesUNCPath
        txtDeployUserName.Text = WorkstationRef.DeployUserName
        txtDeployPassword.Text = WorkstationRef.DeployPassword

        'if we get to this page though everything deeper should already be completed
        NextPage = GetType(WorkstationSelectApplication)

    End Sub

    ''' <summary>
    ''' Nothing is written back unless ValidateForm returns True, so a failed page leaves the
    ''' session workstation unchanged.
    ''' </summary>
    Private Sub EnterName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' Validate the form
        If ValidateForm() Then
            'commit data
            WorkstationRef.Name = txtName.Text
            WorkstationRef.Description = txtDescription.Text

            WorkstationRef.DeployPOSiMenuChangesToRemoteUNCPath = chkDeployPOSiMenuChangesToRemoteUNCPath.Checked
            WorkstationRef.DeployPOSiMenuChangesUNCPath = txtDeployUncPath.Text
            WorkstationRef.DeployUserName = txtDeployUserName.Text
            WorkstationRef.DeployPassword = txtDeployPassword.Text
            If Not chkAssigned.Checked Then 'only attempt to save an updated mac address if the mac address is  not assigned
                ' The literal mask pattern is treated as a blank entry. For example, with the box
                ' unchecked, text "00-1A-2B-3C-4D-5E" and no NICs, a new Nic with that address is
                ' added.
                If Not txtMacAddress.Text = "##-##-##-##-##-##" Then

                    If WorkstationRef.Nics.Count > 0 Then
                        Dim Nic As Nic

                        Nic = WorkstationRef.Nics(0)
                        Nic.MacAddress = txtMacAddress.Text

                        Nic = Nothing
                    Else
                        Dim Nic As New Nic
                        Nic.MacAddress = txtMacAddress.Text
                        WorkstationRef.Nics.Add(Nic)

                    End If
                ElseIf WorkstationRef.Nics.Count > 0 Then
                    ' A blank mask clears the stored address of the first NIC.
                    WorkstationRef.Nics(0).MacAddress = String.Empty
                End If
            End If

        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Despite the name, the title strings are fixed literals; only the header depends on the
    ''' "WizardMode" session value.
    ''' </summary>
    Private Sub SetPropertiesFromResource()

        ' Set the main title
        Title = "Name and describe the Workstation"

        ' Check the mode
        Dim Mode As WizardUtilities.WizardMode = Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")

        ' Check the mode 
        If Mode = WizardUtilities.WizardMode.WizardModify Then
            ' Modify
            HeaderTitle = String.Format("Managing '{0}'", WorkstationRef.Name)
        Else
            ' New 
            HeaderTitle = "Adding a new workstation"
        End If


    End Sub

    ''' <summary>
    ''' Perform validation on the form
    ''' </summary>
    ''' <returns>True if successful, false otherwise.</returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidateForm() As Boolean

        ' Every check runs even after a failure, so all messages are collected at once; each
        ' failing check also takes focus, so the last failing field ends up focused.
        Dim Cleared As Boolean = True

        Dim Errors As System.Text.StringBuilder = New System.Text.StringBuilder()

        ' Returning here keeps the MAC error text that the type-validation handler put in the
        ' label, since the label is not cleared or rebuilt.
        If controlsvalidationfailed Then Return False

        lblErrorMessage.Text = String.Empty

        ' Validate the data
        If txtName.Text.Trim().Length = 0 Then
            Errors.AppendLine("* You must specify a name.")
            txtName.Focus()
            Cleared = False
        End If

        If txtDescription.Text.Trim().Length = 0 Then
            Errors.AppendLine("* You must specify a description.")
            txtDescription.Focus()
            Cleared = False
        End If

        ' An assigned NIC skips the uniqueness check, which matches the leave handler not saving
        ' its address.
        If Not chkAssigned.Checked Then 'only attempt to save an updated mac address if the mac address is not assigned

            If txtMacAddress.Text <> "##-##-##-##-##-##" Then
                If WorkstationRef.Nics.Count > 0 Then
                    Dim Nic As Nic
                    Nic = WorkstationRef.Nics(0)
                    ' The duplicate search runs only when the address changed; otherwise the
                    ' workstation's own NIC would match itself in the loaded list.
                    If Nic.MacAddress <> txtMacAddress.Text Then
                        ' Reloads every NIC known to the concept, then compares addresses by plain
                        ' string equality, stopping at the first match.
                        Concept.LoadNics()
                        For Each Testnic As Nic In Concept.Nics
                            If Testnic.MacAddress = txtMacAddress.Text Then
                                Errors.AppendLine("* You must specify a unique Mac Address. This Mac Address is already being used.")
                                txtMacAddress.Focus()
                                Cleared = False
                                Exit For
                            End If
                        Next
                    End If
                    Nic = Nothing
                Else
                    ' A workstation without NICs has nothing to match itself, so any existing use
                    ' of the address is a duplicate.
                    Concept.LoadNics()
                    For Each testnic As Nic In Concept.Nics

                        If testnic.MacAddress = txtMacAddress.Text Then
                            Errors.AppendLine("* You must specify a unique Mac Address. This Mac Address is already being used.")
                            txtMacAddress.Focus()
                            Cleared = False
                            Exit For
                        End If
                    Next


                End If
            End If

        End If

        If chkDeployPOSiMenuChangesToRemoteUNCPath.Checked Then
            ' These deployment fields are checked by raw length without trimming, so
            ' whitespace-only entries pass, unlike name and description.
            If txtDeployUncPath.Text.Length = 0 Then
                Errors.AppendLine("* You must specify a UNC path to the Point Of Sale computer.")
                txtDeployUncPath.Focus()
                Cleared = False
            End If
            If txtDeployUserName.Text.Length = 0 Then
                Errors.AppendLine("* You must specify a user name.")
                txtDeployUserName.Focus()
                Cleared = False
            End If
            If txtDeployPassword.Text.Length = 0 Then
                Errors.AppendLine("* You must supply a password.")
                txtDeployPassword.Focus()
                Cleared = False
            End If
        End If

        lblErrorMessage.Text = Errors.ToString()
        ' With no messages the label is hidden, and ToString of an empty builder gives a
        ' zero-length string.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        ' Return 
        Return Cleared


    End Function

    ''' <summary>
    ''' Set by the MAC type-validation handler and read first by ValidateForm to reject the page
    ''' while the MAC text does not parse.
    ''' </summary>
    Dim controlsvalidationfailed As Boolean
    Private Sub txtMacAddress_TypeValidationCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.TypeValidationEventArgs) Handles txtMacAddress.TypeValidationCompleted
        If Not e.IsValidInput Then
            ' Input that fails to parse but still equals the blank mask is accepted, so leaving
            ' the MAC empty clears the flag instead of raising an error.
            If txtMacAddress.Text <> "##-##-##-##-##-##" Then
                lblErrorMessage.Text = "* You must specify a complete and valid Mac Address or leave it blank."
                lblErrorMessage.Visible = True
                controlsvalidationfailed = True
                txtMacAddress.Focus()
            Else
                lblErrorMessage.Text = ""
                lblErrorMessage.Visible = False
                controlsvalidationfailed = False
            End If

        Else
            lblErrorMessage.Text = ""
            lblErrorMessage.Visible = False
            controlsvalidationfailed = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Reads and writes the shared concept under the "ConceptRef" session key; ValidateForm uses it
    ''' to load all NICs for the duplicate check.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing when no site was stored, which the entry handler uses to decide whether to set the
    ''' new workstation's SiteID.
    ''' </summary>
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

    Private Sub chkDeployPOSiMenuChangesToRemoteUNCPath_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDeployPOSiMenuChangesToRemoteUNCPath.CheckedChanged
        ' The three deployment fields are editable only while the box is checked; sender is read
        ' late-bound as the check box raising the event.
        txtDeployUncPath.Enabled = sender.checked
        txtDeployUserName.Enabled = sender.checked
        txtDeployPassword.Enabled = sender.checked
    End Sub

End Class
