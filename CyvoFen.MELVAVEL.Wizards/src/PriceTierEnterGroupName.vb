' Lets the user name and describe the price tier group held in the wizard session, and writes the
' edited values back to that shared object when the page is left. The concept, the group and the
' ChangeGroupName flag are all read from the frame's session, so earlier pages must store them
' first. Entering the page fills the text boxes; leaving it updates the group only after
' ValidateForm passes. The flag read at load decides whether the wizard moves on to saving or to
' choosing an action.
Imports System.Text
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard

Public Class PriceTierEnterGroupName

#Region " Private Properties "

    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property PriceTierGroup() As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)("PriceTierGroupRef")
        End Get
    End Property

    Public Property ChangeGroupName() As Boolean
        Get
            Try
                ' A missing or non-Boolean session entry makes the cast throw, which is caught so
                ' the flag reads as False.
                Return CType(Frame.WizardSession("ChangeGroupName"), Boolean)
            Catch ex As Exception
                Return False
            End Try
        End Get

        Set(ByVal value As Boolean)
            Frame.WizardSession("ChangeGroupName") = value
        End Set
    End Property

#End Region

#Region " Event Handlers "

    Private Sub PriceTierEnterGroupName_Load(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles Me.Load
        'Set Dock Style and validation indicator
        Dock = DockStyle.Fill
        MustValidateForm = True

        ' NextPage is chosen here at load time rather than on each page entry.
        If ChangeGroupName Then
            NextPage = GetType(PriceTierSaveExit)
        Else
            NextPage = GetType(PriceTierSelectAction)
        End If
    End Sub


    Private Sub PriceTierEnterGroupName_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'Make sure the error message is hidden
        lblErrorMessage.Visible = False

        If PriceTierGroup IsNot Nothing Then
            'Set additional display properties
            SetPropertiesFromResources()

            'Load Properties
            txtPriceTierName.Text = PriceTierGroup.Name
            ' An empty description is filled with the name on the session group itself, so such a
            ' group shows its name in both boxes.
            If PriceTierGroup.Description.Length = 0 Then PriceTierGroup.Description = PriceTierGroup.Name
            txtPriceTierDescription.Text = PriceTierGroup.Description
        Else
            ' Entering without a group in the session stops the page here, before any field is
            ' filled.
            Throw New NullReferenceException("Missing Price Tier Group Reference")
        End If

        'Set the initial focus
        txtPriceTierName.Focus()

    End Sub

    Private Sub PriceTierEnterGroupName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        'Make sure form is validated before leaving.
        If Not ValidateForm() Then Exit Sub


        'Set description/name
        PriceTierGroup.Name = txtPriceTierName.Text
        ' Reached only when validation passes; on failure the group keeps its earlier name and
        ' description.
        PriceTierGroup.Description = txtPriceTierDescription.Text

    End Sub

#End Region

#Region " Helper Functions "

    Private Sub SetPropertiesFromResources()
        'Set the page header and description based on wizard mode
        Title = "Name and describe the price tier group"
        ' The managing header with the group name appears only in modify mode when the concept
        ' already has at least one group; every other case uses the adding text.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Concept.PriceTierGroups.Count > 0 Then
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, PriceTierGroup.Name)
            Else
                HeaderTitle = "Adding a new Price Tier Group"
            End If
        Else
            HeaderTitle = "Adding a new Price Tier Group"
        End If

    End Sub

    Public Overrides Function ValidateForm() As Boolean

        'Make sure form is validated before leaving.
        Dim goodToGo As Boolean = True
        Dim errors As New StringBuilder
        lblErrorMessage.Text = String.Empty

        'Make sure name has been entered
        If Concept.PriceTierGroups.Contains(txtPriceTierName.Text) AndAlso _
            Concept.PriceTierGroups(txtPriceTierName.Text).ID _
                 <> PriceTierGroup.ID Then
            errors.AppendLine("* The price tier group name you have entered already exists.")
            txtPriceTierName.Focus()
            goodToGo = False
        End If
        ' Each failing check adds its own line and moves focus, so focus ends on the last failing
        ' box; an empty name and empty description leave it in the description box.
        If txtPriceTierName.Text.Trim.Length = 0 Then
            errors.AppendLine("* Price Tier Group name is required.")
            txtPriceTierName.Focus()
            goodToGo = False
        End If

        'Make sure description has been entered
        If txtPriceTierDescription.Text.Trim.Length = 0 Then
            errors.AppendLine("* Price Tier Group description is required.")
            txtPriceTierDescription.Focus()
            goodToGo = False
        End If

        lblErrorMessage.Text = errors.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return goodToGo

    End Function

#End Region


End Class
