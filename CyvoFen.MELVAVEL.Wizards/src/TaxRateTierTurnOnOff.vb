' A wizard page that switches a tax rate tier between enabled and disabled. The tier comes from
' the frame session under "TaxRateTierRef". On page entry, captions are chosen from the tier's
' current Disabled flag, and the button click flips that flag. Turning the tier on saves it and
' moves to the TaxRateTierSelectModifyAction page. Turning it off first saves matching sites from
' the "htSites" session table, then saves the tier and finishes the wizard.
#Region " Imports Statements "

Imports Cyvofen.MELVAVEL.DataObjects

#End Region

<System.ComponentModel.ToolboxItem(False)> _
Public Class TaxRateTierTurnOnOff

#Region " Constructor "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Each access reads the frame session again, but a With block evaluates it once, so the edits
    ''' and Save calls inside it act on one object.
    ''' </summary>
    Private ReadOnly Property TaxRateTier() As TaxRateTier
        Get
            Return Frame.GetSession(Of TaxRateTier)("TaxRateTierRef")
        End Get
    End Property

    ''' <summary>
    ''' This session table is keyed by site number and may be Nothing, so the click handler checks
    ''' it first.
    ''' </summary>
    Private ReadOnly Property Sites() As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

#End Region

#Region " Wizard Page Events "

    Private Sub TaxRateTierTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Load
        Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Captions are set on every entry rather than on Load, so they follow the tier's state at the
    ''' time the page is shown.
    ''' </summary>
    Private Sub TaxRateTierTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyClass.WizardPageEnter

        SetPropertiesFromResources()

    End Sub

#End Region

#Region " Control Events "

    Private Sub cmdTurnTaxRateTierOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnTaxRateTierOnOff.Click

        With TaxRateTier
            If .Disabled Then
                ' Turn On A Site
                .Disabled = False
                .Save()
                Frame.Go(GetType(TaxRateTierSelectModifyAction))

            Else
                ' Turn Off A Site
                If Not Sites Is Nothing AndAlso Sites.Count > 0 Then
                    Dim Site As Site
                    ' The loop runs over the tier's own active sites, but it saves the table's
                    ' object rather than the loop variable. For example, with sites 5 and 7 in the
                    ' table and active sites 5 and 9, only the table's site 5 is saved.
                    For Each Site In .Sites.GetActive
                        If Sites.ContainsKey(Site.SiteNumber) Then
                            CType(Sites(Site.SiteNumber), Site).Save()
                        End If
                    Next
                End If

                .Disabled = True
                .Save()
                Frame.Finish()

            End If
        End With

    End Sub

#End Region

#Region " Methods / Procedures "

    Private Sub SetPropertiesFromResources()

        With TaxRateTier
            If .Disabled Then
                Title = String.Format("Would you like to turn on '{0}'?", .Name)
                cmdTurnTaxRateTierOnOff.Text = "Yes, turn on this tax rate tier"
                cmdTurnTaxRateTierOnOff.Description = "Sites can now subscribe to this tax rate tier. All settings have retained their last known values."
                cmdTurnTaxRateTierOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_shield_apply_48x48

            Else
                ' HeaderTitle is set only in this branch, so in the turn-on case it keeps its
                ' earlier value.
                HeaderTitle = String.Format("Turning off '{0}'", .Name)
                Title = String.Format("Are you sure you want to turn off '{0}'?", .Name)
                cmdTurnTaxRateTierOnOff.Text = "I'm sure, turn off this tax rate tier"
                cmdTurnTaxRateTierOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_shield_delete_48x48
                cmdTurnTaxRateTierOnOff.Description = "Disable this tax rate tier. I don't want to use it anymore."

            End If
        End With

    End Sub

#End Region

End Class
