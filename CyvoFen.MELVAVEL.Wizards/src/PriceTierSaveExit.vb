' Final save-or-discard page of the price tier group wizard, working only on objects that earlier
' pages left in the frame's wizard session. Entering the page builds its titles from the group
' name and attaches a close handler to the hosting wizard form. "Yes" requires at least one tier,
' links the group to the concept, saves it, then saves tiers for each selected site and finishes.
' In add mode, closing the form with a Cancel result detaches the group from the selected sites
' and deletes it.
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class PriceTierSaveExit

#Region "Properties"

    Public ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Public Property PriceTierGroup() As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return CType(Me.Frame.WizardSession("PriceTierGroupRef"), Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
            Me.Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property

    Public Property PriceTier() As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return CType(Me.Frame.WizardSession("PriceTierRef"), Cyvofen.MELVAVEL.DataObjects.PriceTier)
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Me.Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return CType(Me.Frame.WizardSession("WizardMode"), WizardUtilities.WizardMode)
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Private ReadOnly Property Sites() As Hashtable
        Get
            ' Table of selected sites, keyed by site number, with the Site objects as values; it
            ' may be absent from the session.
            Return Me.Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    Private ReadOnly Property FromSiteSelectPriceTierPage() As Boolean
        Get
            ' Set by another page; how it is set is not seen here, and this page never reads it.
            Return Me.Frame.GetSession(Of Boolean)("FromSiteSelectPriceTierPage")
        End Get
    End Property

    Private ReadOnly Property NewPriceTiers() As Hashtable
        Get
            ' IDs of tiers created during this wizard run, used as keys; it is only present if the
            ' add-tier path created it.
            Return Me.Frame.GetSession(Of Hashtable)("NewPriceTiers")
        End Get
    End Property

#End Region

#Region "Event Handlers"

    Private Sub PriceTierSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub PriceTierSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
        Dim frm As AeroWizard = CType(Me.FindForm(), AeroWizard)
        ' Removing before adding keeps one subscription, so re-entering the page does not run the
        ' cleanup once per visit.
        RemoveHandler frm.FormClosed, AddressOf CancelEventHandler
        AddHandler frm.FormClosed, AddressOf CancelEventHandler
    End Sub

    Private Sub CancelEventHandler(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' Cleanup runs only in add mode and only on a Cancel result, so edits of an existing group
        ' are never deleted here.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardAdd Then
            If sender.DialogResult = DialogResult.Cancel Then
                If Me.Sites IsNot Nothing Then
                    If Me.Sites.Count > 0 Then
                        ' Only concept sites whose number is a key in the table are touched, and
                        ' the group is removed from the table's Site object, not from the loop
                        ' variable.
                        For Each ns As Cyvofen.MELVAVEL.DataObjects.Site In Me.Concept.Sites
                            If Me.Sites.ContainsKey(ns.SiteNumber) Then
                                CType(Me.Sites(ns.SiteNumber), Cyvofen.MELVAVEL.DataObjects.Site).PriceTiers.Remove(Me.PriceTierGroup)
                            End If
                        Next

                    End If

                End If
                ' The group is deleted even when no sites were selected.
                Me.PriceTierGroup.Delete(True)
            End If
        End If
    End Sub
    Private Sub cmdSaveChangesYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesYes.Click
        If Me.PriceTierGroup.PriceTiers.Count = 0 Then
            lblErrorMessage.Text = String.Empty
            lblErrorMessage.Text = "Please create or assign at least one price tier to this price tier group to save"
            lblErrorMessage.Visible = True
        Else
            ' Every save stamps the group with the current concept's ID.
            Me.PriceTierGroup.ConceptID = Me.Concept.ID
            If NewPriceTiers IsNot Nothing Then
                For Each pt As Cyvofen.MELVAVEL.DataObjects.PriceTier In Me.PriceTierGroup.PriceTiers
                    ' Tiers made in this run have their IDs set to Guid.Empty just before the
                    ' group is saved.
                    If NewPriceTiers.ContainsKey(pt.ID) Then pt.ID = Guid.Empty
                Next
            End If
            ' The group is saved before the site tiers, so sites are saved after the group they
            ' reference.
            Me.PriceTierGroup.Save(True)
            If Sites IsNot Nothing Then
                If Sites.Count > 0 Then
                    For Each site As Cyvofen.MELVAVEL.DataObjects.Site In Me.Concept.Sites
                        ' For example, if the concept has sites 1, 2 and 3 and the table holds
                        ' keys 2 and 3, only the table's Site objects for 2 and 3 call
                        ' SavePriceTiers.
                        If Sites.ContainsKey(site.SiteNumber) Then
                            CType(Sites(site.SiteNumber), Cyvofen.MELVAVEL.DataObjects.Site).SavePriceTiers()
                        End If
                    Next
                End If
            End If
            Me.Frame.Finish()
        End If

    End Sub

    Private Sub cmdSaveChangesNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesNo.Click
        Me.Frame.Cancel()

    End Sub

#End Region

#Region "Page Methods"
    Private Sub SetPropertiesFromResources()

        Me.Title = String.Format("Set up is complete, save changes to '{0}'?", Me.PriceTierGroup.Name)
        Me.HeaderTitle = String.Format("Saving '{0}'", Me.PriceTierGroup.Name)
        cmdSaveChangesYes.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_check_48x48
        cmdSaveChangesNo.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_delete_48x48
    End Sub
#End Region

End Class
