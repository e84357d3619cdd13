Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

''' <summary>
''' Final page of the tax tier wizard. It either saves the tier (its levels, category and menu
''' taxes, item overrides and menu tax codes go with it) and any touched sites, or cancels.
''' </summary>
Public Class TaxTierSaveExit

    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Me.Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private ReadOnly Property Sites() As Hashtable
        Get
            Return Me.Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    Private Sub TaxTierSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub TaxTierSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = String.Format("Set up is complete, save changes to '{0}'?", Me.TaxTier.Name)
        Me.HeaderTitle = String.Format("Saving '{0}'", Me.TaxTier.Name)
        Me.cmdSaveChangesYes.Image = Resources.Taxes.Images.tax_check_48x48
        Me.cmdSaveChangesNo.Image = Resources.Taxes.Images.tax_delete_48x48
    End Sub

    Private Sub cmdSaveChangesYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChangesYes.Click
        If Me.Sites IsNot Nothing AndAlso Me.Sites.Count > 0 Then
            For Each oSite As Site In Me.TaxTier.Sites.GetActive
                If Me.Sites.ContainsKey(oSite.SiteNumber) Then CType(Me.Sites(oSite.SiteNumber), Site).Save(False)
            Next
        End If
        Me.TaxTier.Save(True)
        Me.Frame.Finish()
    End Sub

    Private Sub cmdSaveChangesNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChangesNo.Click
        Me.Frame.Cancel()
    End Sub

End Class
