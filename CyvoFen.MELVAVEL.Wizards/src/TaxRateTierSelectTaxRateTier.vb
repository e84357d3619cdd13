''' <summary>
''' Lists the concept's tax rate tiers as command buttons and routes the wizard according to the
''' session's WizardMode. On each page entry the panel is emptied and rebuilt from ConceptRef.
''' Disabled tiers get a warning image, and a concept with no tiers gets a single add button
''' instead. Each button carries its tier in Tag, which ClickHandler reads to store TaxRateTierRef
''' in the session and choose the next page.
''' </summary>
Public Class TaxRateTierSelectTaxRateTier

#Region "Methods"
    Private Sub TaxRateTierSelectTaxRateTier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub
#End Region

#Region "Events"
    Private Sub TaxRateTierSelectTaxRateTier_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The title depends on the mode stored by an earlier page; any other mode stops page entry
        ' with an exception before any buttons are built.
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardCopy
                Title = "Select the tax rate tier you want to copy"
            Case WizardUtilities.WizardMode.WizardModify
                Title = "Select the tax rate tier you want to manage"
            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be blank.")
        End Select

        ' Buttons from the previous visit are disposed first, since Controls.Clear only removes
        ' them from the panel without disposing them.
        WizardUtilities.DisposeControls(flpTaxRateTier)
        flpTaxRateTier.Controls.Clear()

        Dim _concept As Cyvofen.MELVAVEL.DataObjects.Concept = _
            Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")

        Dim taxRateTier As Cyvofen.MELVAVEL.DataObjects.TaxRateTier
        ' Called on every page entry before the count is read, so the buttons match the collection
        ' as loaded at that moment.
        _concept.LoadTaxRateTiers(False)
        If _concept.TaxRateTiers.Count > 0 Then
            For Each taxRateTier In _concept.TaxRateTiers

                ' Both branches build the same button with the same handler and differ only in
                ' image; ClickHandler checks Disabled again when it picks the page.
                If taxRateTier.Disabled Then
                    WizardUtilities.CreateCommandButton(taxRateTier.Name, taxRateTier.Description, _
                                    taxRateTier, Resources.Taxes.Images.tax_shield_warn_48x48, _
                                    AddressOf ClickHandler, flpTaxRateTier)
                Else
                    WizardUtilities.CreateCommandButton(taxRateTier.Name, taxRateTier.Description, _
                                    taxRateTier, Resources.Taxes.Images.tax_blue_right_48x48, _
                                    AddressOf ClickHandler, flpTaxRateTier)
                End If
            Next
        Else
            ' The add button's Tag is Nothing, and ClickHandler treats a null Tag as a request for
            ' a new tier in both modes.
            Title = "Add a new tax rate tier"
            WizardUtilities.CreateCommandButton( _
                "Add new tax rate tier", _
                "Create a new tax rate tier", _
                Nothing, Resources.Taxes.Images.tax_add_48x48, _
                AddressOf ClickHandler, flpTaxRateTier)

        End If
        ' Only the local reference is cleared; ConceptRef in the session still holds the concept.
        _concept = Nothing
    End Sub


    Private Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardCopy
                If sender IsNot Nothing Then
                    Dim cmdButton As TorreTo.Shell.CommandButton = TryCast(sender, TorreTo.Shell.CommandButton)
                    If cmdButton IsNot Nothing Then
                        If cmdButton.Tag IsNot Nothing Then
                            ' The clicked tier is passed to the concept's CreateTaxRateTier, and
                            ' the returned object becomes TaxRateTierRef, so later pages work on
                            ' that result rather than on the clicked tier.
                            Frame.WizardSession("TaxRateTierRef") = Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").CreateTaxRateTier(CType(cmdButton.Tag, Cyvofen.MELVAVEL.DataObjects.TaxRateTier))
                        Else
                            Frame.WizardSession("TaxRateTierRef") = Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").CreateTaxRateTier(False)
                        End If
                        Frame.Go(GetType(TaxRateTierEnterName))
                    End If
                End If

            Case WizardUtilities.WizardMode.WizardModify
                If sender IsNot Nothing Then
                    Dim cmdButton As TorreTo.Shell.CommandButton = TryCast(sender, TorreTo.Shell.CommandButton)
                    If cmdButton IsNot Nothing Then
                        If cmdButton.Tag IsNot Nothing Then
                            ' Modify mode stores the clicked tier itself, so later pages act on
                            ' that existing object.
                            Frame.WizardSession("TaxRateTierRef") = cmdButton.Tag
                            ' A disabled tier goes straight to the on/off page; an enabled one
                            ' goes to the page that chooses a modify action.
                            If DirectCast(cmdButton.Tag, Cyvofen.MELVAVEL.DataObjects.TaxRateTier).Disabled Then
                                Frame.Go(GetType(TaxRateTierTurnOnOff))
                            Else
                                Frame.Go(GetType(TaxRateTierSelectModifyAction))
                            End If

                        Else
                            Frame.WizardSession("TaxRateTierRef") = Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").CreateTaxRateTier(False)
                            Frame.Go(GetType(TaxRateTierEnterName))
                        End If

                    End If
                End If

            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be left blank")
        End Select
    End Sub

#End Region
End Class
