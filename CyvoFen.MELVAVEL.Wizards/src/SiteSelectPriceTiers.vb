' A wizard page that has the user pick one enabled price tier for each of the concept's price tier
' groups on the site being edited, and lets them add new groups through a nested wizard. On entry
' it sets the titles, points Next at the screen tier page, raises the shared session flag and
' builds one dropdown per group with LoadData. On leave, ValidateForm must pass before each choice
' is written into the site's PriceTiers map, keyed by group. The concept and site are read from
' the wizard session under "ConceptRef" and "SiteRef".
Imports TorreTo.Shell.Wizard


<System.ComponentModel.ToolboxItem(False)> _
Public Class SiteSelectPriceTiers

#Region "Properties"

    Public ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Public ReadOnly Property DataSite() As Cyvofen.MELVAVEL.DataObjects.Site
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
        End Get
    End Property

    ''' <summary>
    ''' Whether or not the page should validate its controls
    ''' </summary>
    Public Property FromSiteSelectPriceTierPage() As Boolean
        Get
            ' The flag lives in the wizard session rather than a field, so its current value can
            ' be copied into the nested add-group wizard's session.
            Return CBool(Frame.WizardSession("FromSiteSelectPriceTierPage"))
        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession("FromSiteSelectPriceTierPage") = value
        End Set
    End Property


#End Region

#Region "Page Events"

    Private Sub SiteSelectPriceTiers_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        Me.NextPage = GetType(SiteSelectScreenTiers)
        Me.MustValidateForm = True
        ' The flag is raised on every entry and lowered only after a valid leave, so any nested
        ' wizard opened from this page receives True.
        Me.FromSiteSelectPriceTierPage = True
        LoadData()
    End Sub

    Private Sub SiteSelectPriceTiers_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' When validation fails, nothing is written and the flag stays raised, so the site keeps
        ' the tiers it had before.
        If ValidateForm() Then
            Me.FromSiteSelectPriceTierPage = False

            For Each ctl As Control In Me.flpSiteTiers.Controls
                ' This is an exact type match, so only dropdowns built by LoadData are read, and
                ' each one's Tag holds its group.
                If ctl.GetType Is GetType(NamedObjectDropdown) Then
                    With CType(ctl, NamedObjectDropdown)
                        ' The indexer adds or replaces the entry for this group. Groups with no
                        ' dropdown keep whatever entry the site already had.
                        DataSite.PriceTiers(CType(.Tag, Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)) = CType(.SelectedObject, Cyvofen.MELVAVEL.DataObjects.PriceTier)
                    End With
                End If
            Next
        End If
    End Sub

#End Region

#Region "Control Events"

    Private Sub cmdAddPriceTierGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddPriceTierGroup.Click
        Dim strPriceTierGroup As String = String.Empty

        Using wizard As New AeroWizard


            With wizard
                .Title = "Add a Price Tier Group"
                .HeaderImage = Resources.PriceTiers.Images.PriceTier_24x24
                ' The nested wizard has its own session, so the concept and flag are copied in for
                ' its pages to read.
                .Frame.WizardSession.Add("ConceptRef", Me.Concept)
                .Frame.WizardSession.Add("FromSiteSelectPriceTierPage", Me.FromSiteSelectPriceTierPage)
                ' Set the page to start at and set the wizard into motion. 
                .Frame.Go(GetType(PriceTierSelectGroupAction))

                ' Launch the wizard and do something with the result
                If (.ShowDialog(Me.ParentForm) = DialogResult.OK) Then
                    ' Work was done, reassign request.
                    strPriceTierGroup = CType(.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.PriceTierGroup) _
                        ("PriceTierGroupRef"), TorreTo.Data.NamedObject).Name

                    With Me.Concept
                        ' The groups are reloaded, then the dropdowns are rebuilt so a new group
                        ' appears. LoadData preselects only from the site's stored map, so choices
                        ' not yet saved on this page return to the stored tiers.
                        .LoadPriceTierGroups(False)

                        LoadData()

                    End With
                End If
            End With

        End Using

    End Sub

#End Region

#Region "Methods"

    Private Sub SetPropertiesFromResources()

        ' The description is shown only while the concept has no price tier groups.
        lblDescription.Visible = Me.Concept.PriceTierGroups.Count = 0

        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardModify
                ' In modify mode the header says "Managing" when the concept has at least one site
                ' and "Adding" when it has none. Every other mode says "Adding".
                If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Sites.Count > 0 Then
                    Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
                Else
                    Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
                End If
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
        End Select

        Me.Title = "Manage price tier groups"

        ' Set instruction text
        cmdAddPriceTierGroup.Text = "Add a price tier group"
        cmdAddPriceTierGroup.Description = "Create a new price tier group."
        cmdAddPriceTierGroup.Image = Resources.PriceTiers.Images.price_add_48x48

    End Sub

    Private Sub LoadData()

        ' The old dropdowns are disposed before Clear, because Clear only detaches them from the
        ' panel.
        WizardUtilities.DisposeControls(flpSiteTiers)
        flpSiteTiers.Controls.Clear()

        lblErrorMessage.Text = ""
        lblErrorMessage.Visible = False

        'list of PriceTierGroups
        For Each objGroup As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup In Me.Concept.PriceTierGroups
            If objGroup.PriceTiers.Count > 0 Then
                'reduce to non- disabled
                Dim nonDisabledTiers As New List(Of Cyvofen.MELVAVEL.DataObjects.PriceTier)
                For Each tier As Cyvofen.MELVAVEL.DataObjects.PriceTier In objGroup.PriceTiers
                    ' Disabled tiers are left out. For example, a group with tiers A (disabled)
                    ' and B gets a dropdown offering only B, and a group whose tiers are all
                    ' disabled gets no dropdown.
                    If Not CType(tier, Cyvofen.MELVAVEL.DataObjects.NamedTimestampedObject).Disabled Then
                        nonDisabledTiers.Add(tier)
                    End If
                Next
                If nonDisabledTiers.Count > 0 Then
                    Dim newDropdown As New NamedObjectDropdown()

                    newDropdown.Title = objGroup.Name
                    newDropdown.Tag = objGroup
                    newDropdown.DataObjects = nonDisabledTiers
                    newDropdown.Image = Resources.PriceTiers.Images.PriceTier_24x24

                    Me.flpSiteTiers.Controls.Add(newDropdown)
                    ' The width is set after the dropdown is added, leaving a 24-pixel margin
                    ' inside the panel.
                    newDropdown.Width = flpSiteTiers.Width - 24
                    If DataSite.PriceTiers.ContainsKey(objGroup) Then
                        ' The site's stored tier for this group is preselected, if it has one.
                        newDropdown.SelectedObject = DataSite.PriceTiers(objGroup)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Validates Form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        'ensure price tiers loaded and site selected
        If Me.flpSiteTiers.Controls.Count > 0 Then
            Dim dropdown As NamedObjectDropdown
            For Each ctl As Control In Me.flpSiteTiers.Controls
                If ctl.GetType Is GetType(NamedObjectDropdown) Then
                    dropdown = CType(ctl, NamedObjectDropdown)
                    If dropdown.SelectedObject Is Nothing Then
                        ' A dropdown with no selection turns red. One that has a selection is
                        ' reset to the page colour, which clears red left from an earlier failed
                        ' check.
                        dropdown.ForeColor = Color.Red
                        isValid = False
                    Else
                        dropdown.ForeColor = Me.ForeColor
                    End If

                End If

            Next
        Else
            ' An empty panel fails, whether the concept has no groups or no group has an enabled
            ' tier, and the message tells the user to add a group.
            isValid = False
            Me.lblErrorMessage.Text = "Need to add Price Tier Group"
            Me.lblErrorMessage.Visible = True
        End If
        Return isValid
    End Function

#End Region

End Class
