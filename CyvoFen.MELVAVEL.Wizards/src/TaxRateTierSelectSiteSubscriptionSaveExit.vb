' Final confirmation page for a wizard that links a tax rate tier's sites to a concept. The tier,
' a table of sites keyed by site number and the concept are all read from the frame's wizard
' session under fixed keys. Answering yes saves the matching active sites, then the concept's site
' collection, then finishes; the tier object itself is not saved here. Answering no cancels the
' wizard.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class TaxRateTierSelectSiteSubscriptionSaveExit
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage



    Private ReadOnly Property TaxRateTier() As TaxRateTier
        Get
            Return Me.Frame.GetSession(Of TaxRateTier)("TaxRateTierRef")
        End Get
    End Property

    Private ReadOnly Property Sites() As Hashtable
        Get
            Return Me.Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    ''' <summary>
    ''' The setter writes back under the same session key the getter reads, so other pages share the
    ''' replaced concept.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal Value As Concept)
            Me.Frame.WizardSession("ConceptRef") = Value
        End Set
    End Property

    Private Sub TaxRateTierSelectSiteSubscriptionSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub


    Private Sub TaxRateTierSelectSiteSubscriptionSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
    End Sub

    Private Sub cmdSaveChangesYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesYes.Click


        ' Saves the table's Site instance for each active tier site whose number is a key in the
        ' table. A missing or empty table skips to the concept save.
        If Me.Sites IsNot Nothing AndAlso Me.Sites.Count > 0 Then
            For Each oSite As Site In Me.TaxRateTier.Sites.GetActive
                If Me.Sites.ContainsKey(oSite.SiteNumber) = True Then
                    CType(Sites(oSite.SiteNumber), Site).Save(False)
                End If
            Next
        End If


        ' Concept sites are saved after the individual sites, and this needs a concept in session.
        Me.Concept.Sites.Save(False)


        Me.Frame.Finish()

    End Sub

    Private Sub cmdSaveChangesNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesNo.Click

        Me.Frame.Cancel()

    End Sub


#Region " Resources "

    Private Sub SetPropertiesFromResources()
        ' Neither text has a placeholder, so entering the page does not depend on the tier being
        ' in session.
        Me.Title = String.Format("Set up is complete, save changes ?")
        Me.HeaderTitle = String.Format("Saving")
        Me.cmdSaveChangesYes.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_check_48x48
        Me.cmdSaveChangesNo.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_delete_48x48
    End Sub

#End Region

End Class
