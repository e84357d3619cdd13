' A confirmation page that switches the session language between enabled and disabled with one
' command button. On entry, the title and the button's text, description and image are set from
' the language's current Disabled flag. Turning the language on saves it and moves to
' LanguagesModifyAction. Turning it off first saves the sites reassigned on the previous page
' through the "htSites" table, then disables and saves the language and finishes the wizard.
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports CyvoFen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class LanguagesTurnOnOff
    Inherits SegoeUIWizardPage

#Region "Properties"

    ''' <summary>
    ''' There is no frame check here, so this must only be read once the page is hosted.
    ''' </summary>
    Private ReadOnly Property Sites As Hashtable
        Get
            Return Me.Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

#End Region

#Region "Methods"

    Private Sub LanguagesTurnOnOff_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

    End Sub
    Private Sub LanguagesTurnOnOff_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdTurnTaxTierOnOff_Click(sender As Object, e As EventArgs) Handles cmdTurnTaxTierOnOff.Click

        Dim language As Language = Me.Frame.GetSession(Of Language)("LanguageRef")
        If language.Disabled Then
            language.Disabled = False
            language.Save(True)

            Me.Frame.Go(GetType(CyvoFen.MELVAVEL.Wizards.LanguagesModifyAction))
        Else

            ' Only sites still listed under this language that also appear in the table are saved.
            ' Table entries for other sites are ignored.
            If Sites IsNot Nothing AndAlso Sites.Count > 0 Then
                For Each site As Site In language.Sites
                    If Sites.ContainsKey(site.SiteNumber) Then
                        ' Reassigned sites are saved before the tier is disabled, matching the
                        ' rule shown to the user that a tier with subscribers cannot be turned
                        ' off.
                        CType(Sites.Item(site.SiteNumber), CyvoFen.MELVAVEL.DataObjects.Site).Save(False)
                    End If
                Next
            End If

            language.Disabled = True
            language.Save(True)

            Me.Frame.Finish()
        End If

        language = Nothing

    End Sub
    Private Sub SetPropertiesFromResources()
        Me.Title = "Manage languages"


        Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Language)("LanguageRef").Name)

        ' Both branches replace the title set above, and the button's wording mirrors the action
        ' the click handler will take for the same flag.
        If Me.Frame.GetSession(Of Language)("LanguageRef").Disabled Then
            Me.Title = String.Format("Would you like to turn on '{0}'?", Me.Frame.GetSession(Of Language)("LanguageRef").Name)
            cmdTurnTaxTierOnOff.Text = "Yes, turn on this language tier"
            cmdTurnTaxTierOnOff.Description = "Sites can now subscribe to this language tier. All settings have retained their last known values."
            cmdTurnTaxTierOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_Shield_Apply_48x48
        Else
            Me.Title = String.Format("Are you sure you want to turn off '{0}'?", Me.Frame.GetSession(Of Language)("LanguageRef").Name)
            cmdTurnTaxTierOnOff.Text = "I'm sure, turn off this language tier"
            cmdTurnTaxTierOnOff.Description = "Disable this language tier. I don't want to use it anymore."
            cmdTurnTaxTierOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_Shield_Delete_48x48
        End If

    End Sub
#End Region

End Class
