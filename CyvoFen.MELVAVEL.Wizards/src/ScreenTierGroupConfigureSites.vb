<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenTierGroupConfigureSites
    Inherits TorreTo.Shell.Wizard.WizardPage

    ''' <summary>
    ''' Kept in the wizard session so every page shares one controller.
    ''' </summary>
    Public Property Controller() As ScreenTierGroupWizardController
        Get
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(ByVal value As ScreenTierGroupWizardController)
            Frame.WizardSession("WizardController") = value
        End Set
    End Property

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Subscribe to the screen tier group changed event
        RemoveHandler Controller.ScreenTierGroupChanged, AddressOf ClearDgvSitesGrid
        AddHandler Controller.ScreenTierGroupChanged, AddressOf ClearDgvSitesGrid

        ' Set Title
        Me.Title = "Add sites to this screen tier group"

        If Controller.Mode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Controller.ScreenTierGroup.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Controller.ScreenTierGroup.Name)
        End If

        ' Load available screen tiers.
        Dim cboColumnScreenTier As DataGridViewComboBoxColumn = dgvSites.Columns("cboScreenTiers")
        ' Cleared first so entering the page again does not list tiers twice.
        cboColumnScreenTier.Items.Clear()

        For Each Tier As Cyvofen.MELVAVEL.DataObjects.ScreenTier In Controller.ScreenTierGroup.ScreenTiers
            If Tier.Disabled = False Then
                cboColumnScreenTier.Items.Add(Tier.ToString)
            End If
        Next

        ' Inits the grid with site names.  Loops thru the list of sites.
        If dgvSites.Rows.Count = 0 Then
            ' Rows are built only when the grid is empty, so returning to the page keeps the
            ' user's picks. ClearDgvSitesGrid empties it when the group changes, forcing a reload.
            For Each site As Cyvofen.MELVAVEL.DataObjects.Site In Controller.Concept.Sites
                site.LoadScreenTiers()

                ' Look to see if its in the concept list.  AND that it's not disabled
                If site.ScreenTiers.ContainsKey(Controller.ScreenTierGroup) Then
                    ' A site whose tier in this group is disabled gets no row, so leaving the page
                    ' never changes it.
                    If site.ScreenTiers(Controller.ScreenTierGroup).Disabled = True Then
                        Continue For
                    End If

                    ' This is add site and then add screen tier.  This is a new row
                    dgvSites.Rows.Add(site.Name, site.ScreenTiers(Controller.ScreenTierGroup).Name, site.ID)
                Else
                    ' Have to add null object so cbo gets blank
                    dgvSites.Rows.Add(site.Name, Nothing, site.ID)
                End If

            Next
        End If

        NextPage = Controller.GetNextPage(Me)
    End Sub

    Private Sub ClearDgvSitesGrid()
        dgvSites.Rows.Clear()
    End Sub

    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        For Each row As DataGridViewRow In dgvSites.Rows
            ' A blank tier cell is skipped, so leaving a site blank never removes a tier it
            ' already has. Cells(1) holds the tier name and Cells(2) the site ID, in the
            ' designer's column order.
            If row.Cells(1).Value IsNot Nothing Then
                ' Add new site/screentier
                Controller.Concept.Sites(CType(row.Cells(2).Value, Guid)).ScreenTiers(Controller.ScreenTierGroup) = _
                    Controller.ScreenTierGroup.ScreenTiers(row.Cells(1).Value.ToString)
            End If
        Next
    End Sub
End Class
