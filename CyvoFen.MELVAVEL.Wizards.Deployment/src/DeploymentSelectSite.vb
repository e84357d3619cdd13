' Lets the user pick a site group in a combo box and shows that group's enabled sites as command
' buttons, or all of the concept's enabled sites for "<All Sites>". The combo is refilled on each
' entry, and its selection change rebuilds the buttons. Clicking a site stores a full-data site
' deployment in the session and jumps to the export-method page. A missing ConceptRef throws on
' entry.
Imports CyvoFen.MELVAVEL.Wizards.Resources.Sites

Imports TorreTo.Shell.Wizard

Public Class DeploymentSelectSite

#Region "Event Handlers"
    Private Sub DeploymentSelectSite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub


    Private Sub DeploymentSelectSite_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyClass.WizardPageEnter
        Me.Title = "Select the site you want to deploy"
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef") IsNot Nothing Then
            ' With groups A and B the items become A, B, "<All Sites>" and index 0 selects A. With
            ' no groups, only "<All Sites>" is listed, so every enabled site is shown.
            cmbSiteGroups.Items.Clear()
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Groups.Count = 0 Then

            Else
                For Each groupItem As Cyvofen.MELVAVEL.DataObjects.SiteGroup In Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Groups
                    cmbSiteGroups.Items.Add(groupItem)
                Next
            End If
            cmbSiteGroups.Items.Add("<All Sites>")
            ' Clearing the items resets the selection, so setting index 0 changes it and raises
            ' SelectedIndexChanged, which builds the first set of buttons.
            cmbSiteGroups.SelectedIndex = 0
        Else
            Throw New System.NullReferenceException("You must set the Frame.WizardSession(""ConceptRef"") Property")
        End If

    End Sub
    Private Sub cmbSiteGroups_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSiteGroups.SelectedIndexChanged
        ModuleExtender.DisposeControls(flpSites)

        ' The group is found by the combo's text. Empty text or "<All Sites>" falls through to the
        ' whole-concept list.
        If cmbSiteGroups.Text.Length > 0 AndAlso cmbSiteGroups.Text <> "<All Sites>" Then

            flpSites.Controls.Clear()
            Dim selectedConcept As Cyvofen.MELVAVEL.DataObjects.Concept = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")

            ' The group's associated objects are loaded before its Sites are read, so that its
            ' sites are filled in.
            selectedConcept.Groups(cmbSiteGroups.Text).LoadAssociatedObjects()

            For Each siteItem As Cyvofen.MELVAVEL.DataObjects.Site In selectedConcept.Groups(cmbSiteGroups.Text).Sites
                If Not siteItem.Disabled Then
                    ModuleExtender.CreateCommandButton(siteItem.Name, siteItem.Description, siteItem, Images.sites_blue_right_48x48, New EventHandler(AddressOf SiteClicked), flpSites)
                End If
            Next

            selectedConcept = Nothing

        Else
            flpSites.Controls.Clear()
            Dim selectedConcept As Cyvofen.MELVAVEL.DataObjects.Concept = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")

            ' Disabled sites get no button here, as in the group branch.
            For Each siteItem As Cyvofen.MELVAVEL.DataObjects.Site In selectedConcept.Sites
                If Not siteItem.Disabled Then
                    ModuleExtender.CreateCommandButton(siteItem.Name, siteItem.Description, siteItem, Images.sites_blue_right_48x48, New EventHandler(AddressOf SiteClicked), flpSites)
                End If
            Next
            selectedConcept = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The clicked button's Tag becomes SiteRef, and DeployTo "Site" with full data mode tells
    ''' later pages what is being deployed.
    ''' </summary>
    Private Sub SiteClicked(ByVal sender As Object, ByVal e As EventArgs)
        If sender IsNot Nothing Then
            Me.Frame.WizardSession("DeployTo") = "Site"
            Me.Frame.WizardSession("SiteRef") = CType(sender, Control).Tag
            Me.Frame.WizardSession("DataMode") = "Full"
            Me.Frame.Go(GetType(DeploymentSelectExportMethod))
        End If
    End Sub

#End Region

End Class
