' A wizard page that turns the tax tier stored in the frame session under "TaxTierRef" on or off.
' When the page is entered, the title and the single command button's text, description and image
' are set from the tier's current Disabled flag. Clicking the button flips that flag and saves the
' tier. Turning the tier on moves the wizard to TaxTierSelectModifyAction. Turning it off first
' saves the session's sites that match the tier's active sites, then finishes the wizard.
Imports System.ComponentModel
Imports TorreTo.Shell
Imports TorreTo.Shell.Framework
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data

<ToolboxItem(False)> _
Public Class TaxTierTurnOnOff

#Region "Variables"
#End Region

#Region "Properties"

    Private ReadOnly Property TaxTier() As TaxTier
        Get
            ' This is read from the frame session on every access, so the page always uses
            ' whatever tier object is stored under this key.
            Return Me.Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private ReadOnly Property Sites() As Hashtable
        Get
            ' This can be Nothing, and the click handler checks for that before using it.
            Return Me.Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

#End Region

#Region "Events"

    Private Sub TaxTierTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill

    End Sub

    Private Sub TaxTierTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
    End Sub

    Private Sub cmdTurnTaxTierOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnTaxTierOnOff.Click

        With Me.TaxTier

            ' This branch mirrors the one in SetPropertiesFromResources, so the action taken
            ' matches the wording the button showed.
            If .Disabled Then
                .Disabled = False
                .Save(False)

                Me.Frame.Go(GetType(TaxTierSelectModifyAction))

            Else
                If Me.Sites IsNot Nothing Then
                    If Me.Sites.Count > 0 Then
                        For Each activeSite As Site In .Sites.GetActive()
                            ' A site is saved only if it is active on the tier and also present in
                            ' the session table. The session's own Site object, keyed by site
                            ' number, is the one saved.
                            If Me.Sites.ContainsKey(activeSite.SiteNumber) Then
                                Dim siteObject As Site = Me.Sites(activeSite.SiteNumber)
                                siteObject.Save(False)

                            End If
                        Next
                    End If
                End If

                .Disabled = True
                .Save(False)

                Me.Frame.Finish()

            End If
        End With

    End Sub

#End Region

#Region "Methods"

    Private Sub SetPropertiesFromResources()

        With TaxTier
            If .Disabled Then
                Me.Title = String.Format("Would you like to turn on '{0}'?", .Name)
                Me.cmdTurnTaxTierOnOff.Text = "Yes, turn on this tax tier"
                Me.cmdTurnTaxTierOnOff.Description = "Sites can now subscribe to this tax tier. All settings have retained their last known values."
                Me.cmdTurnTaxTierOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_shield_apply_48x48

            Else
                ' HeaderTitle is set only in this branch, so the turn-on branch leaves the header
                ' unchanged.
                Me.HeaderTitle = String.Format("Turning off '{0}'", .Name)
                Me.Title = String.Format("Are you sure you want to turn off '{0}'?", .Name)
                Me.cmdTurnTaxTierOnOff.Text = "I'm sure, turn off this tax tier"
                Me.cmdTurnTaxTierOnOff.Description = "Disable this tax tier. I don't want to use it anymore."
                Me.cmdTurnTaxTierOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_shield_delete_48x48

            End If
        End With

    End Sub


#End Region

End Class
