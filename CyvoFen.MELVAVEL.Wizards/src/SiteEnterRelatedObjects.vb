Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities
Imports System.ComponentModel
Imports TorreTo.Data

Public Class SiteEnterRelatedObjects

#Region "Members"
    ''' <summary>
    ''' Maps each dropdown to its saved combo index; -1 stands for an index of 0. It is filled by
    ''' SetIndexes and read back by GetIndexes around a reload of the lists.
    ''' </summary>
    Private m_CurrentSettingsDictionary As New Dictionary(Of NamedObjectDropdown, Integer)
#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns Nothing until the page has a Frame. UpdateObjects and SetPropertiesFromResources
    ''' dereference it without a check, so they must run only after the page is hosted.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

#Region "Event Handlers"
    Private Sub SiteEnterRelatedObjects_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' These keys are written on every load of this page, overwriting any value stored under
        ' them earlier in the session.
        Me.Frame.WizardSession("AssociateProjectMode") = True
        Me.Frame.WizardSession("AssociateProjectNextPage") = GetType(SiteGroupSelectSiteGroup)
        Me.Frame.WizardSession("AssociateSiteGroupMode") = True
        Me.Frame.WizardSession("AssociateSiteGroupNextPage") = GetType(SiteSaveExit)

        Me.NextPage = GetType(SiteSelectPriceTiers)

        ' This is set on load so the page is checked through ValidateForm.
        Me.MustValidateForm = True
    End Sub

    ''' <summary>
    ''' The lists are reloaded on every entry, which picks up tiers added elsewhere in the wizard.
    ''' </summary>
    Private Sub SiteEnterRelatedObjects_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Configure this site's tiers"
        SetPropertiesFromResources()

        UpdateObjects()
        
    End Sub
    Private Sub SiteEnterRelatedObjects_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' The site is only written when every dropdown has a selection. An invalid page leaves the
        ' SiteRef object unchanged.
        If ValidateForm() Then
            WireNavigation()

            'Set the Site object's Tiers
            With Me.Frame.GetSession(Of Site)("SiteRef")
                ' These copy the picks onto the same SiteRef instance that UpdateObjects read its
                ' initial selections from. Returning to this page therefore shows these values.
                .TaxTier = taxTier.SelectedObject
                .TaxRateTier = taxRateTier.SelectedObject
                .DiscountTier = discountTier.SelectedObject
                .ShiftTier = shiftTier.SelectedObject
                .Language = languageSelect.SelectedObject
            End With

        End If
    End Sub
#End Region


#Region "Methods"
    Private Sub SetPropertiesFromResources()
        Dim wizMode As WizardMode = Me.Frame.GetSession(Of WizardMode)(GetType(WizardMode).Name)

        ' Modify mode with no sites in the concept still shows the "Adding" title. For a site
        ' named Main in modify mode with 2 sites, the header reads "Managing 'Main'".
        If wizMode = WizardMode.WizardModify Then
            If Concept.Sites.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Site)("SiteRef").Name)
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Site)("SiteRef").Name)
            End If
        Else

            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Site)("SiteRef").Name)
        End If

        Me.Frame.HelpDialog.Title = lnkHelpText.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Text.SitesEnterRelatedObjects_HelpText
    End Sub

    ''' <summary>
    ''' This runs a separate modal wizard with its own session, seeded from Vars and this page's
    ''' ConceptRef. The wizard is disposed when the dialog closes.
    ''' </summary>
    Private Function LaunchWizard(ByVal Title As String, ByVal HeaderImage As Image, ByVal StartPage As Type, ByVal Vars As Dictionary(Of String, Object)) As System.Windows.Forms.DialogResult

        Dim dr As DialogResult = Windows.Forms.DialogResult.Cancel

        Using wizard As New AeroWizard
            With wizard
                .Title = Title
                .HeaderImage = HeaderImage

                ' Each key is added to the new wizard's session. Vars therefore must not repeat a
                ' key that is already in that session.
                For Each sKey As String In Vars.Keys
                    .Frame.WizardSession.Add(sKey, Vars(sKey))
                Next

                'Get the current concept reference.  This must be done before we launch or there is the
                'potential to ruin the session object of the new parent as well!!
                .Frame.SetSession(Of Concept)("ConceptRef", Me.Frame.GetSession(Of Concept)("ConceptRef"))
                ' Navigation starts only after the session values are in place, so the start page
                ' sees them on entry.
                .Frame.Go(StartPage)

                ' The parent form is the owner, which keeps this page blocked until the nested
                ' wizard closes.
                dr = .ShowDialog(Me.ParentForm)

            End With
        End Using

        Return dr

    End Function

    ''' <summary>
    ''' Sets again the route that Load set up: price tiers, screen tiers, then the project and site
    ''' group pages in association mode, then SiteSaveExit. The nested wizards launched from this
    ''' page, and the association pages themselves, may have changed these keys since Load.
    ''' </summary>
    Private Sub WireNavigation()
        Me.Frame.WizardSession("AssociateProjectMode") = True
        Me.Frame.WizardSession("AssociateProjectNextPage") = GetType(SiteGroupSelectSiteGroup)
        Me.Frame.WizardSession("AssociateSiteGroupMode") = True
        Me.Frame.WizardSession("AssociateSiteGroupNextPage") = GetType(SiteSaveExit)
        Me.NextPage = GetType(SiteSelectPriceTiers)
    End Sub

    Private Sub UpdateObjects()
        'Load the object dropdowns
        With Concept
            ' False is passed to every loader. Each dropdown below then takes only the GetActive
            ' subset of its list.
            .LoadDiscountTiers(False)
            .LoadLanguages(False)
            .LoadShiftTiers(False)
            .LoadTaxTiers(False)
            .LoadTaxRateTiers(False)

        End With
        ' The list is assigned before the site's saved tier is selected, so the selection is made
        ' from the freshly loaded active items. Resetting ForeColor here also clears any red mark
        ' left by ValidateForm.
        With shiftTier
            .AllowNewItemSelection = True
            .Image = Resources.Shifts.Images.time_16x16
            .ForeColor = Me.ForeColor
            .DataObjects = Concept.ShiftTiers.GetActive

            .SelectedObject = Me.Frame.GetSession(Of Site)("SiteRef").ShiftTier

        End With

        With taxTier
            .AllowNewItemSelection = True
            .Image = Resources.Taxes.Images.calculator_16
            .ForeColor = Me.ForeColor
            .DataObjects = Concept.TaxTiers.GetActive
            .SelectedObject = Me.Frame.GetSession(Of Site)("SiteRef").TaxTier

        End With

        With taxRateTier
            .AllowNewItemSelection = True
            .Image = Resources.Taxes.Images.calculator_16
            .ForeColor = Me.ForeColor
            .DataObjects = Concept.TaxRateTiers.GetActive
            .SelectedObject = Me.Frame.GetSession(Of Site)("SiteRef").TaxRateTier

        End With

        With discountTier
            .AllowNewItemSelection = True
            .Image = Resources.Discounts.Images.coin_16
            .ForeColor = Me.ForeColor
            .DataObjects = Concept.DiscountTiers.GetActive
            .SelectedObject = Me.Frame.GetSession(Of Site)("SiteRef").DiscountTier

        End With

        With languageSelect
            .AllowNewItemSelection = True
            .Image = Resources.Shields.secure_green_16x16
            .ForeColor = Me.ForeColor
            .DataObjects = Concept.Languages.GetActive
            .SelectedObject = Me.Frame.GetSession(Of Site)("SiteRef").Language

        End With
    End Sub

    Private Sub SetIndexes()
        ' An index of 0 is stored as -1 rather than 0, so GetIndexes writes -1 back for that
        ' dropdown instead of reselecting the first entry. The other four dropdowns follow the
        ' same rule.
        If shiftTier.cmbObjectSelect.SelectedIndex = 0 Then
            m_CurrentSettingsDictionary(shiftTier) = -1
        Else
            m_CurrentSettingsDictionary(shiftTier) = shiftTier.cmbObjectSelect.SelectedIndex
        End If
        If taxTier.cmbObjectSelect.SelectedIndex = 0 Then
            m_CurrentSettingsDictionary(taxTier) = -1
        Else
            m_CurrentSettingsDictionary(taxTier) = taxTier.cmbObjectSelect.SelectedIndex
        End If
        If taxRateTier.cmbObjectSelect.SelectedIndex = 0 Then
            m_CurrentSettingsDictionary(taxRateTier) = -1
        Else
            m_CurrentSettingsDictionary(taxRateTier) = taxRateTier.cmbObjectSelect.SelectedIndex
        End If
        If discountTier.cmbObjectSelect.SelectedIndex = 0 Then
            m_CurrentSettingsDictionary(discountTier) = -1
        Else
            m_CurrentSettingsDictionary(discountTier) = discountTier.cmbObjectSelect.SelectedIndex
        End If
        If languageSelect.cmbObjectSelect.SelectedIndex = 0 Then
            m_CurrentSettingsDictionary(languageSelect) = -1
        Else
            m_CurrentSettingsDictionary(languageSelect) = languageSelect.cmbObjectSelect.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' This reads all five keys with the indexer, which throws if a key is missing, so SetIndexes
    ''' must run first. The nested wizard handlers always call SetIndexes before this.
    ''' </summary>
    Private Sub GetIndexes()
        shiftTier.cmbObjectSelect.SelectedIndex = m_CurrentSettingsDictionary(shiftTier)
        taxTier.cmbObjectSelect.SelectedIndex = m_CurrentSettingsDictionary(taxTier)
        taxRateTier.cmbObjectSelect.SelectedIndex = m_CurrentSettingsDictionary(taxRateTier)
        discountTier.cmbObjectSelect.SelectedIndex = m_CurrentSettingsDictionary(discountTier)
        languageSelect.cmbObjectSelect.SelectedIndex = m_CurrentSettingsDictionary(languageSelect)

    End Sub


    ''' <summary>
    ''' Every dropdown is checked instead of stopping at the first failure, so all missing choices
    ''' turn red at once. A valid choice gets the page's ForeColor back, which clears an earlier red
    ''' mark.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        'Validate controls

        If shiftTier.SelectedObject Is Nothing Then
            shiftTier.ForeColor = Drawing.Color.Red
            valid = False
        Else
            shiftTier.ForeColor = Me.ForeColor
        End If

        If taxTier.SelectedObject Is Nothing Then
            taxTier.ForeColor = Drawing.Color.Red
            valid = False
        Else
            taxTier.ForeColor = Me.ForeColor
        End If

        If taxRateTier.SelectedObject Is Nothing Then
            taxRateTier.ForeColor = Drawing.Color.Red
            valid = False
        Else
            taxRateTier.ForeColor = Me.ForeColor
        End If

        If discountTier.SelectedObject Is Nothing Then
            discountTier.ForeColor = Drawing.Color.Red
            valid = False
        Else
            discountTier.ForeColor = Me.ForeColor
        End If

        If languageSelect.SelectedObject Is Nothing Then
            languageSelect.ForeColor = Drawing.Color.Red
            valid = False
        Else
            languageSelect.ForeColor = Me.ForeColor
        End If

        Return valid
    End Function

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' This is the common pattern for every tier: launch the nested wizard, save the current combo
    ''' indexes, reload all lists, then restore the indexes. UpdateObjects reselects each site's
    ''' stored tier, so without the save and restore, unsaved picks on this page would be lost.
    ''' </summary>
    Private Sub discountTier_NewObjectRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles discountTier.NewObjectRequested
        If sender IsNot Nothing Then

            'Add the ByReference variables
            Dim ByRef_List As New Dictionary(Of String, Object)

            ByRef_List.Add("WizardMode", WizardMode.WizardAdd)


            'Start the wizard
            LaunchWizard("Discount Tier Wizard", Resources.Discounts.Images.coin_16, GetType(DiscountTierSelectCreateAction), ByRef_List)

            'Make sure to save the indexes on the dropdownboxes
            SetIndexes()

            'Update the items because there is a new one present
            UpdateObjects()

            'Set the indexes on the dropdownboxes back to the original values:
            GetIndexes()

        End If
    End Sub
    Private Sub languageSelect_NewObjectRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles languageSelect.NewObjectRequested
        If sender IsNot Nothing Then

            'Add the ByReference variables
            Dim ByRef_List As New Dictionary(Of String, Object)

            ByRef_List.Add("WizardMode", WizardMode.WizardAdd)

            'Start the wizard
            LaunchWizard("Language Wizard", Resources.PNG_eVista_48x48.notes_48x48, GetType(LanguagesCreateAction), ByRef_List)

            'Make sure to save the indexes on the dropdownboxes
            SetIndexes()

            'Update the items because there is a new one present
            UpdateObjects()

            'Set the indexes on the dropdownboxes back to the original values:
            GetIndexes()

        End If
    End Sub
    Private Sub priceTier_NewObjectRequested(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then

            'Add the ByReference variables
            Dim ByRef_List As New Dictionary(Of String, Object)

            ByRef_List.Add("WizardMode", WizardMode.WizardAdd)

            'Start the wizard
            LaunchWizard("Price Tier Wizard", Resources.PriceTiers.Images.sign_dollar_16, GetType(PriceTierSelectCreateAction), ByRef_List)

            'Make sure to save the indexes on the dropdownboxes
            SetIndexes()

            'Update the items because there is a new one present
            UpdateObjects()

            'Set the indexes on the dropdownboxes back to the original values:
            GetIndexes()

        End If

    End Sub
    Private Sub screenTier_NewObjectRequested(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub shiftTier_NewObjectRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles shiftTier.NewObjectRequested
        If sender IsNot Nothing Then

            'Add the ByReference variables
            Dim ByRef_List As New Dictionary(Of String, Object)

            ByRef_List.Add("WizardMode", WizardMode.WizardAdd)


            'Start the wizard
            LaunchWizard("Shift Tier Wizard", Resources.Shifts.Images.time_16x16, GetType(ShiftTierSelectCreateAction), ByRef_List)

            'Make sure to save the indexes on the dropdownboxes
            SetIndexes()

            'Update the items because there is a new one present
            UpdateObjects()

            'Set the indexes on the dropdownboxes back to the original values:
            GetIndexes()

        End If
    End Sub
    Private Sub taxTier_NewObjectRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles taxTier.NewObjectRequested
        If sender IsNot Nothing Then

            'Add the ByReference variables
            Dim ByRef_List As New Dictionary(Of String, Object)

            ByRef_List.Add("WizardMode", WizardMode.WizardAdd)


            'Start the wizard
            LaunchWizard("Tax Tier Wizard", Resources.Taxes.Images.calculator_16, GetType(TaxTierSelectCreateAction), ByRef_List)

            'Make sure to save the indexes on the dropdownboxes
            SetIndexes()

            'Update the items because there is a new one present
            UpdateObjects()

            'Set the indexes on the dropdownboxes back to the original values:
            GetIndexes()

        End If
    End Sub

    Private Sub taxRateTier_NewObjectRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles taxRateTier.NewObjectRequested
        If sender IsNot Nothing Then

            'Add the ByReference variables
            Dim ByRef_List As New Dictionary(Of String, Object)

            ByRef_List.Add("WizardMode", WizardMode.WizardAdd)


            'Start the wizard
            LaunchWizard("Tax Rate Tier Wizard", Resources.Taxes.Images.calculator_16, GetType(TaxRateTierSelectCreateAction), ByRef_List)

            'Make sure to save the indexes on the dropdownboxes
            SetIndexes()

            'Update the items because there is a new one present
            UpdateObjects()

            'Set the indexes on the dropdownboxes back to the original values:
            GetIndexes()

        End If
    End Sub
    Private Sub lnkHelpText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub


#End Region

End Class
