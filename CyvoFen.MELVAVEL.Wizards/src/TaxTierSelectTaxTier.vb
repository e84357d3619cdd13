' Lists the tax tiers of the concept stored in the wizard session under "ConceptRef" as command
' buttons. Picking one stores a tier under "TaxTierRef" and moves the wizard on. The session value
' "WizardMode" must be WizardCopy or WizardModify, and both handlers throw for any other mode.
' Each button carries its TaxTier in Tag; a button with a Nothing Tag means "create a new tier"
' and appears only when the concept has no tiers.
Imports CyvoFen.MELVAVEL.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell

<System.ComponentModel.ToolboxItem(False)> _
Public Class TaxTierSelectTaxTier
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " PROPERTIES "

#End Region

#Region " PAGE EVENTS "

    ''' <summary>
    ''' Load Page Info
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TaxTierSelectTaxTier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Enter Page Info
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TaxTierSelectTaxTier_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The title is set per mode here and is replaced further down by the add title when the
        ' concept has no tiers.
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardMode.WizardCopy
                Me.Title = "Select the Tax tier you want to copy"
            Case WizardMode.WizardModify
                Me.Title = "Select the Tax tier you want to manage"
            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be blank.")
        End Select
        ' The panel is rebuilt on every entry, so the old buttons are disposed and removed first;
        ' otherwise re-entering the page would stack duplicate buttons.
        WizardUtilities.DisposeControls(flpTaxTier)
        flpTaxTier.Controls.Clear()
        Dim oConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
        oConcept.LoadTaxTiers(False)
        Dim oTaxTier As TaxTier
        If oConcept.TaxTiers.Count > 0 Then
            For Each oTaxTier In oConcept.TaxTiers
                ' Disabled tiers get the warning icon; the click handler later sends them, in
                ' modify mode, to the turn-on/off page.
                If (oTaxTier.Disabled = True) Then
                    CreateCommandButton(oTaxTier.Name, oTaxTier.Description, oTaxTier, Cyvofen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_shield_warn_48x48, AddressOf ClickHandler, _
                                    flpTaxTier)
                Else
                    CreateCommandButton(oTaxTier.Name, oTaxTier.Description, oTaxTier, Cyvofen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_blue_right_48x48, AddressOf ClickHandler, _
                                    flpTaxTier)
                End If
            Next
        Else
            Me.Title = "Add a new tax tier"
            ' A Nothing tag marks this as the add-new button, which the click handler turns into a
            ' newly created tier.
            CreateCommandButton("Add new tax tier", "Create a new tax tier", Nothing, Cyvofen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_add_48x48, AddressOf ClickHandler, flpTaxTier)
        End If
    End Sub

#End Region

#Region " PRIVATE METHODS "

#End Region

#Region " PUBLIC METHODS "

#End Region

#Region " EVENT HANDLERS "

    ''' <summary>
    ''' Handle Click Event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardMode.WizardCopy
                ' A sender that is not a CommandButton does nothing, and the wizard stays on this
                ' page.
                If sender Is Nothing Then Exit Sub
                Dim oBtn As CommandButton = TryCast(sender, CommandButton)
                If oBtn IsNot Nothing Then
                    If oBtn.Tag IsNot Nothing Then
                        ' Copy mode passes the selected tier to CreateTaxTier, so the session
                        ' receives the tier that call returns rather than the selected one. The
                        ' add-new button calls CreateTaxTier(False) instead, and both paths go to
                        ' name entry.
                        Me.Frame.WizardSession("TaxTierRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateTaxTier(DirectCast(oBtn.Tag, TaxTier))
                    Else
                        Me.Frame.WizardSession("TaxTierRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateTaxTier(False)
                    End If
                    Me.Frame.Go(GetType(TaxTierEnterName))
                End If
            Case WizardMode.WizardModify
                If sender Is Nothing Then Exit Sub
                Dim oBtn As CommandButton = TryCast(sender, CommandButton)
                If oBtn IsNot Nothing Then
                    If oBtn.Tag IsNot Nothing Then
                        ' Modify mode stores the chosen tier object itself, so later pages work on
                        ' that same object.
                        Me.Frame.WizardSession("TaxTierRef") = oBtn.Tag
                        If DirectCast(oBtn.Tag, TaxTier).Disabled = True Then
                            Me.Frame.Go(GetType(TaxTierTurnOnOff))
                        Else
                            Me.Frame.Go(GetType(TaxTierSelectModifyAction))
                        End If
                    Else
                        ' The add-new button behaves as in copy mode: it creates a tier and goes
                        ' to name entry.
                        Me.Frame.WizardSession("TaxTierRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateTaxTier(False)
                        Me.Frame.Go(GetType(TaxTierEnterName))
                    End If
                End If

            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be left blank")
        End Select
    End Sub

#End Region

End Class
