Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports System.Text

Public Class MenuEnterAdvancedProperties2
    Inherits SegoeUIWizardPage

#Region " Properties "

    ''' <summary>
    ''' Gets the Menu from the wizard <see cref="Frame.Session">Session</see>.
    ''' </summary>
    ''' <value>The Menu.</value>
    Private ReadOnly Property Menu() As Menu
        Get
            Return Frame.GetSession(Of Menu)("MenuRef")
        End Get
    End Property

#End Region

#Region " Page events "

    ''' <summary>
    ''' Handles the Load event of the page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs">EventArgs</see> instance containing the event data.</param>
    Private Sub MenuEnterAdvancedProperties2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        SetNextPage()

        Me.MustValidateForm = True
    End Sub

    ''' <summary>
    ''' Handles enter event of the wizard page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="PageEventArgs">PageEventArgs</see> instance containing the event data.</param>
    Private Sub MenuEnterAdvancedProperties2_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' This hides an error left over from an earlier visit to the page.
        lblErrorMessage.Visible = False

        ' This runs before the fields are loaded. The header is built from Menu.Name.
        SetPropertiesFromResources()

        With Menu
            'Load the form elements from the menu object
            txtAdditionalCheckCopies.Text = .CheckCopies
            txtReprintCopies.Text = .AutoReprintCopies
            ckConditionalRouting.Checked = .DisableConditionalRouting
        End With

        ' The next page is set again on every entry, so it always points to
        ' MenuEnterAdvancedProperties3.
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Handles leave event of the wizard page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="PageEventArgs">PageEventArgs</see> instance containing the event data.</param>
    Private Sub MenuEnterAdvancedProperties2_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' The values are written back only when both counts pass. On failure the Menu keeps
        ' its previous values.
        If ValidateForm() = True Then
            'Save the values to the Menu object
            With Menu
                .CheckCopies = txtAdditionalCheckCopies.Text
                .AutoReprintCopies = txtReprintCopies.Text
                .DisableConditionalRouting = ckConditionalRouting.Checked
            End With
        End If
    End Sub

#End Region

#Region " Control events "

    ''' <summary>
    ''' Handles the click event of the lnkHelp control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">A <see cref="LinkLabelLinkClickedEventArgs">LinkLabelLinkClickedEventArgs</see> that contains the event data.</param>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Subs and functions "

    ''' <summary>
    ''' Sets the next page.
    ''' </summary>
    Private Sub SetNextPage()
        Me.NextPage = GetType(MenuEnterAdvancedProperties3)
    End Sub


    ''' <summary>
    ''' Sets properties of the page from resources.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Me.Title = "Advanced properties 2 of 6 (optional)"

        ' Any mode other than WizardModify gets the "Adding" header.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Menu.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Menu.Name)
        End If

        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

    ''' <summary>
    ''' Checks if a string has numeric values
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim returnValue As Boolean = True
        ' This variable is only the TryParse target. Its value is never used afterwards.
        Dim number As Integer = 0
        Dim sb As New StringBuilder

        ' The designer caps each box at two characters, so any value that parses here lies
        ' between -9 and 99.
        If Integer.TryParse(txtAdditionalCheckCopies.Text, number) = False Then
            sb.AppendLine("* Additional check copies must be a whole number.")
            txtAdditionalCheckCopies.Focus()
            returnValue = False
        Else
            ' Only values below zero are rejected. Zero passes despite the "positive" wording.
            If CInt(txtAdditionalCheckCopies.Text) < 0 Then
                sb.AppendLine("* Additional check copies must be a positive number.")
                txtAdditionalCheckCopies.Focus()
                returnValue = False
            End If
        End If


        ' The reprint box is checked second, so when both fields fail it ends up with the
        ' focus. Empty text fails TryParse and is reported as not a whole number.
        If Integer.TryParse(txtReprintCopies.Text, number) = False Then
            sb.AppendLine("* Reprint copies must be a whole number.")
            txtReprintCopies.Focus()
            returnValue = False
        Else
            If CInt(txtReprintCopies.Text) < 0 Then
                sb.AppendLine("* Reprint copies must be a positive number.")
                txtReprintCopies.Focus()
                returnValue = False
            End If
        End If

        ' AppendLine ends each message with a line break, so both errors stack in the label.
        ' The label is shown only when at least one message was added.
        lblErrorMessage.Text = sb.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return returnValue
    End Function

#End Region

End Class
