Imports TorreTo.Shell.Wizard
Imports System.Text
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
<System.ComponentModel.ToolboxItem(False)>
Partial Public Class SiteEnterSiteNumber
    Inherits SegoeUIWizardPage

    Private Sub SiteEnterSiteNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        Me.MustValidateForm = True

        Me.NextPage = GetType(SiteEnterAddress)

    End Sub


    Private Sub SiteEnterSiteNumber_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Set the site number"
        Me.lblErrorMessage.Visible = False

        ' Without a Site in the session, the heading and text box keep whatever they held before.
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef") IsNot Nothing Then

            SetControlText()

            Me.txtSiteNumber.Text = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").SiteNumber
        End If
    End Sub

    Private Sub SiteEnterSiteNumber_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' ValidateForm runs again here, so the error label is refreshed and the number is stored
        ' only when every check passes.
        If Me.ValidateForm Then
            ' Set the number here, since we are sure any error we encountered was removed
            Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").SiteNumber = Me.txtSiteNumber.Text
        End If
    End Sub

    Private Sub SetControlText()
        Dim _mode As WizardMode

        '
        '   Get the current wizard mode
        _mode = Me.Frame.GetSession(Of WizardMode)("WizardMode")

        If _mode = WizardMode.WizardModify Then

            ' In modify mode the heading says "Managing" only when the concept already has at
            ' least one site; with none it reads "Adding".
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Sites.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
            End If
        Else
            '
            ' When adding a new Site, we allow the user to enter the Site number
            '
            ' Set the UI
            '
            Me.HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
        End If
    End Sub

    Private Function SiteHasSameNumber(ByVal thisSite As Cyvofen.MELVAVEL.DataObjects.Site) As Boolean
        Return thisSite.Compare(Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").ID, Me.txtSiteNumber.Text)

    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim result As Boolean = True

        Dim sb As New StringBuilder()

        ' Does the site number already exist since we can have multiple Sites with the 
        ' same name but cannot have two Sites with the same number
        ' (also prevent duplicate entry of sites in single session)

        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Sites.FindAll(AddressOf SiteHasSameNumber).Count > 0 OrElse OwnerWizardHasDupes(Me.txtSiteNumber.Text) Then

            ' Checks do not return early; every failing check adds its own line, and all of them
            ' appear together.
            sb.AppendLine("* A Site with that number already exists, please specify a unique number.")

            ' Set the focus control to the offending control
            '
            Me.txtSiteNumber.Focus()

            result = False

        End If

        '
        '   Site Number not blank
        '
        If Me.txtSiteNumber.Text.Length = 0 Then
            sb.AppendLine("* You must specify a site number")

            result = False

            ' Set the focus control to the offending control
            '
            Me.txtSiteNumber.Focus()


        Else
            '
            '   Verify the site number is numeric
            '
            Dim thisNumber As String = Me.txtSiteNumber.Text

            Dim intSiteNumber As Integer = 0

            ' TryParse fails on letters and on values outside the Integer range, such as
            ' "3000000000"; it accepts a leading sign and surrounding spaces, so "-5" passes.
            If Not Integer.TryParse(thisNumber, intSiteNumber) Then
                sb.AppendLine("* You must specify a numeric site number")
                result = False
                ' Set the focus control to the offending control
                '
                Me.txtSiteNumber.Focus()
            End If

        End If

        '
        ' Set the UI
        '
        Me.lblErrorMessage.Text = sb.ToString()
        ' The label stays hidden when no check added a message.
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)

        Return result
    End Function

    Private Function OwnerWizardHasDupes(ByVal MatchSiteNumber As String) As Boolean
        Dim _result As Boolean = False
        Dim _wizardList As New List(Of AeroWizard)
        Dim _wizard As AeroWizard = Me.ParentForm

        ' Walks up the Owner chain one wizard at a time, checking each owning wizard's site number
        ' against the typed one.
        Do While _wizard IsNot Nothing
            ' The walk ends at the first owner that is not an AeroWizard, including a wizard with
            ' no owner.
            If TypeOf _wizard.Owner Is AeroWizard Then
                Dim owningWizard As AeroWizard = _wizard.Owner
                ' An owner with no Site under "SiteRef" is skipped, but the walk still continues
                ' to its own owner.
                If owningWizard.Frame.WizardSession("SiteRef") IsNot Nothing AndAlso _
                    TypeOf owningWizard.Frame.WizardSession("SiteRef") Is Cyvofen.MELVAVEL.DataObjects.Site Then

                    Dim selectedSite As Cyvofen.MELVAVEL.DataObjects.Site = owningWizard.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
                    If selectedSite.SiteNumber = MatchSiteNumber.ToLower Then
                        ' have a match so stop looking
                        _result = True
                        ' Clearing owningWizard ends the loop, because it is copied into _wizard
                        ' below.
                        owningWizard = Nothing
                    End If
                End If

                _wizard = owningWizard
            Else
                _wizard = Nothing
            End If

        Loop

        Return _result

    End Function
End Class
