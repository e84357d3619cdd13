' Final wizard page that asks whether to keep the tax rate tier edited on earlier pages. The tier
' and a table of sites are read from the frame's wizard session under fixed keys. Answering yes
' saves the matching sites, then the tier, then finishes the wizard; answering no cancels it.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class TaxRateTierSaveExit
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage



    ''' <summary>
    ''' Read from the frame session on every access rather than cached, so later pages always see
    ''' the current object.
    ''' </summary>
    Private ReadOnly Property TaxRateTier() As TaxRateTier
        Get
            Return Me.Frame.GetSession(Of TaxRateTier)("TaxRateTierRef")
        End Get
    End Property

    ''' <summary>
    ''' Keyed by site number, with Site values, as the save handler's lookup and cast rely on.
    ''' </summary>
    Private ReadOnly Property Sites() As Hashtable
        Get
            Return Me.Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    Private Sub TaxRateTierSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub


    Private Sub TaxRateTierSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
    End Sub

    Private Sub cmdSaveChangesYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesYes.Click


        ' Only active sites of the tier that also appear in this table are saved, and the table's
        ' own Site instance is saved. A missing or empty table skips straight to the tier save.
        If Me.Sites IsNot Nothing AndAlso Me.Sites.Count > 0 Then
            For Each oSite As Site In Me.TaxRateTier.Sites.GetActive
                If Me.Sites.ContainsKey(oSite.SiteNumber) = True Then
                    CType(Sites(oSite.SiteNumber), Site).Save(False)
                End If
            Next
        End If


        ' The tier is saved only after its sites, and the wizard finishes only after both saves
        ' return.
        Me.TaxRateTier.Save(True)
        Me.Frame.Finish()

    End Sub

    Private Sub cmdSaveChangesNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesNo.Click

        Me.Frame.Cancel()

    End Sub


#Region " Resources "

    Private Sub SetPropertiesFromResources()
        ' Runs on each page entry, so the title shows the tier's current name; the tier must
        ' already be in session.
        Me.Title = String.Format("Set up is complete, save changes to '{0}'?", Me.TaxRateTier.Name)
        Me.HeaderTitle = String.Format("Saving '{0}'", Me.TaxRateTier.Name)
        Me.cmdSaveChangesYes.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_check_48x48
        Me.cmdSaveChangesNo.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_delete_48x48
    End Sub

#End Region

End Class
