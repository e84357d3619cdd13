' Wizard page that asks the user to pick one enabled screen tier for each screen tier group of the
' session's concept, and records the picks in the session site's ScreenTiers dictionary, keyed by
' group. On entry it sets the header texts, points Next at ProjectSelectProject and builds one
' dropdown per group that has enabled tiers, preselecting any stored pick. On leave, if validation
' passes, each dropdown's pick is written back under the group held in its Tag. A button runs a
' nested wizard to add a group, then reloads the groups and rebuilds the dropdowns.
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

Public Class SiteSelectScreenTiers
    Inherits TorreTo.Shell.Wizard.WizardPage

    ''' <summary>
    ''' Read from the wizard session under "ConceptRef" on every access; the same object is passed
    ''' on to the nested add-group wizard.
    ''' </summary>
    Public ReadOnly Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    ''' <summary>
    ''' Site taken from session key "SiteRef"; its ScreenTiers dictionary maps each ScreenTierGroup
    ''' to the chosen ScreenTier.
    ''' </summary>
    Public ReadOnly Property DataSite As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property

    '' ===========================================================================
    ''<summary>SiteSelectScreenTiers_WizardPageEnter</summary> 
    '' ===========================================================================
    Private Sub SiteSelectScreenTiers_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter

        '' set header title for page.
        SetPropertiesFromResource()

        ' Reset on every entry to the page, before LoadData rebuilds the dropdowns.
        NextPage = GetType(ProjectSelectProject)
        MustValidateForm = True

        LoadData()

    End Sub

    '' ===========================================================================
    ''<summary>SiteSelectScreenTiers_WizardPageLeave</summary> 
    '' ===========================================================================
    Private Sub SiteSelectScreenTiers_WizardPageLeave(sender As Object, e As PageEventArgs) Handles Me.WizardPageLeave

        ' Picks are only copied into the site when every dropdown has a value; if validation
        ' fails, the site's dictionary is left as it was.
        If ValidateForm() = True Then

            Dim objControl As Control

            For Each objControl In flpSiteTiers.Controls
                ' The exact type check skips any control that is not a NamedObjectDropdown itself.
                If objControl.GetType Is GetType(NamedObjectDropdown) Then
                    With CType(objControl, NamedObjectDropdown)
                        ' Tag holds the ScreenTierGroup set in LoadData, so the assignment adds or
                        ' overwrites that group's entry.
                        DataSite.ScreenTiers(.Tag) = .SelectedObject
                    End With
                End If
            Next
        End If

    End Sub

    '' ===========================================================================
    ''<summary>cmdAddScreenTierGroup_Click</summary> 
    '' ===========================================================================
    Private Sub cmdAddScreenTierGroup_Click(sender As Object, e As EventArgs) Handles cmdAddScreenTierGroup.Click

        Using objWizard As New AeroWizard
            With objWizard

                .Title = "Add a screen tier group"
                .HeaderImage = Resources.Screens.Images.Screen_Multiple

                ' The nested wizard gets the same Concept under the same key, so its pages work on
                ' this concept.
                .Frame.WizardSession.Add("ConceptRef", Concept)

                .Frame.WizardSession.Add("WizardController", New ScreenTierGroupWizardController(WizardUtilities.WizardMode.WizardAdd, Concept))

                ' A new group is created from the concept and attached to the controller before
                ' the first page is shown.
                .Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController").ScreenTierGroup = Concept.CreateScreenTierGroup()

                .Frame.Go(GetType(ScreenTierGroupEnterNameDescription))
                ' Only an OK result refreshes the page; a cancelled dialog leaves the dropdowns
                ' untouched.
                If .ShowDialog(Me.ParentForm) = DialogResult.OK Then

                    ' Reloads the concept's group list so that LoadData sees the new group.
                    Concept.LoadScreenTierGroups(False)

                    LoadData()

                    ' Same rule as in SetPropertiesFromResource: the description shows only while
                    ' the concept has no groups.
                    lblDescription.Visible = (Concept.ScreenTierGroups.Count = 0)

                End If

            End With
        End Using

    End Sub

    '' ===========================================================================
    ''<summary>LoadData</summary> 
    '' ===========================================================================
    Public Sub LoadData()

        Dim objScreenTierGroupDropDown As NamedObjectDropdown
        Dim objScreenTierGroup As ScreenTierGroup
        Dim objScreenTier As ScreenTier
        Dim lstScreenTiers As New List(Of ScreenTier)

        ' Old dropdowns are disposed and removed first, so repeated calls rebuild the panel rather
        ' than append to it.
        WizardUtilities.DisposeControls(flpSiteTiers)
        flpSiteTiers.Controls.Clear()

        '' set error label
        lblErrorMessage.Text = ""
        ' Clears any message left by an earlier failed ValidateForm.
        lblErrorMessage.Visible = False

        '' get screen tier groups
        For Each objScreenTierGroup In Concept.ScreenTierGroups

            '' clear screen tiers list
            lstScreenTiers.Clear()

            '' get enabled screen tiers for current screen tier group
            For Each objScreenTier In objScreenTierGroup.ScreenTiers
                ' Disabled tiers are left out; a group whose tiers are all disabled gets no
                ' dropdown at all.
                If Not objScreenTier.Disabled Then lstScreenTiers.Add(objScreenTier)
            Next

            '' if the screen group has at least 1 screen tier
            '' add a "NamedObjectDropDown" control.
            If lstScreenTiers.Count > 0 Then

                objScreenTierGroupDropDown = New NamedObjectDropdown
                objScreenTierGroupDropDown.Title = objScreenTierGroup.Name
                objScreenTierGroupDropDown.Tag = objScreenTierGroup
                objScreenTierGroupDropDown.DataObjects = lstScreenTiers
                objScreenTierGroupDropDown.Image = Resources.Screens.Images.Screen_Data_24x24

                flpSiteTiers.Controls.Add(objScreenTierGroupDropDown)
                ' Width is set after the control is added, leaving 24 pixels of the panel's width
                ' free.
                objScreenTierGroupDropDown.Width = flpSiteTiers.Width - 24
                ' Restores the pick stored in the site for this group, if there is one.
                If DataSite.ScreenTiers.ContainsKey(objScreenTierGroup) Then objScreenTierGroupDropDown.SelectedObject = DataSite.ScreenTiers(objScreenTierGroup)

            End If

        Next

    End Sub

    '' ===========================================================================
    ''<summary>SetPropertiesFromResource</summary> 
    '' ===========================================================================
    Public Sub SetPropertiesFromResource()

        lblDescription.Visible = (Concept.ScreenTierGroups.Count = 0)

        '' set wizard page header title by wizard mode
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardModify
                If Frame.GetSession(Of Concept)("ConceptRef").Sites.Count > 0 Then
                    HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Site)("SiteRef").Name)
                Else
                    HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Site)("SiteRef").Name)
                End If
            Case Else
                HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Site)("SiteRef").Name)
        End Select

        Me.Title = "Manage screen tier groups"

        cmdAddScreenTierGroup.Text = "Add a screen tier group"
        cmdAddScreenTierGroup.Description = "Create a new screen tier group."
        cmdAddScreenTierGroup.Image = Resources.Screens.Images.Screen_Green_Add

    End Sub

    '' ===========================================================================
    ''<summary>ValidateForm</summary> 
    '' ===========================================================================
    Public Overrides Function ValidateForm() As Boolean

        Dim blnPageIsValid As Boolean = True
        Dim objControl As Control

        ' An empty panel fails validation with a message; this also covers groups that exist but
        ' have no enabled tiers.
        If flpSiteTiers.Controls.Count > 0 Then

            For Each objControl In flpSiteTiers.Controls
                If objControl.GetType Is GetType(NamedObjectDropdown) Then
                    With CType(objControl, NamedObjectDropdown)
                        If CType(objControl, NamedObjectDropdown).SelectedObject Is Nothing Then
                            ' The loop does not stop at the first gap, so every empty dropdown
                            ' turns red and every filled one goes back to the page colour.
                            .ForeColor = Color.Red
                            blnPageIsValid = False
                        Else
                            .ForeColor = Me.ForeColor
                        End If
                    End With
                End If
            Next

        Else

            blnPageIsValid = False
            lblErrorMessage.Text = "Need to add Screen Tier Group"
            lblErrorMessage.Visible = True

        End If

        Return blnPageIsValid

    End Function

End Class
